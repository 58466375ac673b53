' Declares part of the schedule form: its disposal of the designer's component container, several
' toolbar and menu controls, and private and public fields that hold form state.
#Region "Imports"
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, since a finalizer call passes
            ' disposing as False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still disposes even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these items' events.
    ''' </summary>
    Friend WithEvents mnuContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsmImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmCheckforUpdates As System.Windows.Forms.ToolStripMenuItem

#Region "Variables"

    Public ObjCls As clsScheduler
    Private blnAddNew As Boolean
    Private blnLevelCell As Boolean
    Private lngNewEntry As Integer
    Private StrBaseCurrancy As String
    Private StrBaseCurrId As Integer
    Private blnFromGrid As Boolean

    Private blnShiftKey As Boolean
    Private mDropDown As Boolean
    ''' <summary>
    ''' Both arrays are declared without bounds and stay Nothing until assigned.
    ''' </summary>
    Private ArrdgvRow() As DataGridViewRow
    Public ArrLocation() As Integer

#End Region

End Class
