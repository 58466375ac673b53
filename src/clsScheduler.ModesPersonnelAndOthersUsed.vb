' Decides whether a master record (a transaction mode, a person, or a company) is still
' referenced, so callers can tell if it may be changed or removed. Each function checks in three
' stages and stops at the first hit. The first stage is a database query through
' MasterDataAlreadyUsed. The second is a Select on the matching DataTable in dSData. The third is
' the rows of the matching grid on mfrm that lie past that table's row count. Any exception is
' shown as a warning and the result stays at whatever value was set before it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class clsScheduler

    ''' <summary>
    ''' Checks RecPayDetail first, then the dgvAdvance table by TransModeId, then the extra grid
    ''' rows by the tag of the dgvColMode cell.
    ''' </summary>
    Public Function TransactionModeUsed(ByVal pModeId As Integer) As Boolean
        Dim i As Integer
        Dim iCount As Integer
        TransactionModeUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from RecPayDetail where RP_ModePrmId=" & pModeId) Then
                TransactionModeUsed = True
            Else
                If Not dSData.Tables("dgvAdvance") Is Nothing Then
                    If dSData.Tables("dgvAdvance").Select("TransModeId=" & pModeId).Length > 0 Then
                        TransactionModeUsed = True
                        Exit Function
                    Else
                        ' Grid rows below this index are taken to be covered by the table, so the
                        ' loop scans only the newer rows. For example, with 5 table rows and 7
                        ' grid rows, only rows 5 and 6 are checked. If the table is missing,
                        ' iCount stays 0 and every grid row is scanned.
                        iCount = dSData.Tables("dgvAdvance").Rows.Count
                    End If
                End If
                For i = iCount To mfrm.dgvAdvance.rows.count - 1
                    ' Appending "" turns a Nothing tag into an empty string, which Val reads as 0.
                    ' An id of 0 therefore matches rows with no tag.
                    If Val(mfrm.dgvAdvance.item("dgvColMode", i).tag & "") = pModeId Then
                        TransactionModeUsed = True
                        Exit Function
                    End If
                Next
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Follows the same three stages as TransactionModeUsed, using AppointmentDetail, MeetWithId
    ''' and the dgvColMeetingWith cell tag.
    ''' </summary>
    Public Function PersonalsUsed(ByVal pPersonId As Integer) As Boolean
        Dim i As Integer
        Dim iCount As Integer
        PersonalsUsed = False
        Try
            If MasterDataAlreadyUsed("select 'x' from AppointmentDetail where SchA_MwithId=" & pPersonId) Then
                PersonalsUsed = True
            Else
                If Not dSData.Tables("dgvAppointment") Is Nothing Then
                    If dSData.Tables("dgvAppointment").Select("MeetWithId=" & pPersonId).Length > 0 Then
                        PersonalsUsed = True
                        Exit Function
                    Else
                        iCount = dSData.Tables("dgvAppointment").Rows.Count
                    End If
                End If
                For i = iCount To mfrm.dgvAppointment.rows.count - 1
                    If Val(mfrm.dgvAppointment.item("dgvColMeetingWith", i).tag & "") = pPersonId Then
                        PersonalsUsed = True
                        Exit Function
                    End If
                Next
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    Public Function OthersUsed(ByVal pOtherId As Integer) As Boolean
        Dim i As Integer
        Dim iCount As Integer
        OthersUsed = False
        Try
            ' Or does not short-circuit, so both queries always run, even when the first one
            ' already finds a match.
            If MasterDataAlreadyUsed("select 'x' from AppointmentDetail where SchA_CompNameId=" & pOtherId) Or MasterDataAlreadyUsed("select 'x' from VisitReport where SchV_CustomerId=" & pOtherId) Then
                OthersUsed = True
            Else
                If Not dSData.Tables("dgvAppointment") Is Nothing Then
                    If dSData.Tables("dgvAppointment").Select("CompanyId=" & pOtherId).Length > 0 Then
                        OthersUsed = True
                        Exit Function
                    Else
                        iCount = dSData.Tables("dgvAppointment").Rows.Count
                    End If
                End If
                For i = iCount To mfrm.dgvAppointment.rows.count - 1
                    If Val(mfrm.dgvAppointment.item("dgvColCompany", i).tag & "") = pOtherId Then
                        OthersUsed = True
                        Exit Function
                    End If
                Next
                ' Repeats the table and grid stages for visit reports, matched on CompanyId and
                ' the dgvColCompany tag.
                If Not dSData.Tables("dgvVReport") Is Nothing Then
                    If dSData.Tables("dgvVReport").Select("CompanyId=" & pOtherId).Length > 0 Then
                        OthersUsed = True
                        Exit Function
                    Else
                        iCount = dSData.Tables("dgvVReport").Rows.Count
                    End If
                End If
                For i = iCount To mfrm.dgvVReport.rows.count - 1
                    If Val(mfrm.dgvVReport.item("dgvColCompany", i).tag & "") = pOtherId Then
                        OthersUsed = True
                        Exit Function
                    End If
                Next
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

End Class
