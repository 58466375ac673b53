' Fills a combo box from an Access query, using 'PLACE' parameters when the control is named
' CmbLocation and 'OTHERS' parameters otherwise, then selects the entry whose id matches RecId.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class clsScheduler


    Public Sub LoadReportComboBox(ByVal Cmb As Object, ByVal RecId As Integer)
        Dim dtFill As New DataTable
        Dim SSQL As String

        ' Cmb is late-bound, so any control whose name differs from CmbLocation takes the company
        ' branch.
        If Cmb.name = "CmbLocation" Then

            SSQL = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PLACE' Order By Prm_Name"
            DAAdapter = New OleDbDataAdapter(SSQL, AccessConn)
            dtFill = New DataTable
            DAAdapter.Fill(dtFill)
            DAAdapter.Dispose()
            LoadComboBox(Cmb, dtFill, ArrLocation, True, True)
            ' A RecId of zero or less keeps whatever selection LoadComboBox left; an id missing
            ' from ArrLocation gives IndexOf -1, which clears the selection.
            If RecId > 0 Then
                Cmb.SelectedIndex = Array.IndexOf(ArrLocation, RecId)
            End If
            dtFill.Dispose()
        Else
            SSQL = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='OTHERS' Order By Prm_Name"
            DAAdapter = New OleDbDataAdapter(SSQL, AccessConn)
            dtFill = New DataTable
            DAAdapter.Fill(dtFill)
            DAAdapter.Dispose()
            LoadComboBox(Cmb, dtFill, Arrcompany, True, True)
            ' The same rows also fill the report grid's company column, again passing Arrcompany.
            LoadComboBox(mfrm.dgvVReport.columns("dgvColCompany"), dtFill, Arrcompany, True, True)
            If RecId > 0 Then
                Cmb.SelectedIndex = Array.IndexOf(Arrcompany, RecId)
            End If

            dtFill.Dispose()
        End If

    End Sub


End Class
