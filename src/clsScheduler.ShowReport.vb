' Builds and shows a report chosen by the name of a menu item on the form held in mfrm. For each
' kind of record, it walks the matching grid, collects the ids of the rows marked as selected into
' a comma-separated list, and passes that list with pMode to the matching Generate…Report method.
' The balance summary needs no selection and gets only the mode. Any exception raised while
' reading the grids or building a report is caught and shown as a warning instead of being passed
' to the caller.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Partial Public Class clsScheduler
    ''' <summary>
    ''' pName is compared with the Name of a pair of menu items for each report, so both items of a
    ''' pair lead to the same generator. pMode is passed on unchanged. A name that matches no case
    ''' does nothing.
    ''' </summary>
    Public Sub ShowReport(ByVal pName As String, ByVal pMode As String)
        Try
            With mfrm
                Dim vC, vF As Integer
                Select Case pName
                    Case .tsbmPAdvance.Name, .tsbmRAdvance.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvAdvance.Rows.Count - 1
                            ' Selection is read from the Tag of the dgvColSelect cell, not from
                            ' its Value. Rows whose Tag was never set are skipped, and only a Tag
                            ' equal to True adds the row.
                            If .dgvAdvance.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvAdvance.Item("dgvColSelect", vC).Tag = True Then
                                    ' Appending "" makes a Nothing cell value read as an empty
                                    ' string, which Val turns into 0. For example, selected rows
                                    ' with ids 4 and 9 build "4,9,".
                                    vIds += Val(.dgvAdvance.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        ' Drops the trailing comma, so "4,9," becomes "4,9". With no selected rows
                        ' the list stays "" and the generator is still called with it.
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateAdvanceReport(vIds, pMode)
                    ' Gathers ids the same way as the advance case, but over dgvExchange.
                    Case .tsbmPExchangeCurrenncy.Name, .tsbmRExchangeCurrenncy.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvExchange.Rows.Count - 1
                            If .dgvExchange.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvExchange.Item("dgvColSelect", vC).Tag = True Then
                                    vIds += Val(.dgvExchange.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateExchangeReport(vIds, pMode)
                    ' Gathers ids the same way, over dgvExpense.
                    Case .tsbmPExpenses.Name, .tsbmRExpenses.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvExpense.Rows.Count - 1
                            If .dgvExpense.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvExpense.Item("dgvColSelect", vC).Tag = True Then
                                    vIds += Val(.dgvExpense.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateExpenseReport(vIds, pMode)
                    ' Gathers ids the same way, over dgvFlight.
                    Case .tsbmPFlight.Name, .tsbmRFlight.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvFlight.Rows.Count - 1
                            If .dgvFlight.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvFlight.Item("dgvColSelect", vC).Tag = True Then
                                    vIds += Val(.dgvFlight.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateFlightReport(vIds, pMode)
                    ' Gathers ids the same way, over dgvHotel.
                    Case .tsbmPHotel.Name, .tsbmRHotel.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvHotel.Rows.Count - 1
                            If .dgvHotel.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvHotel.Item("dgvColSelect", vC).Tag = True Then
                                    vIds += Val(.dgvHotel.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateHotelReport(vIds, pMode)
                    ' Gathers ids the same way, over dgvAppointment.
                    Case .tsbmPAppointments.Name, .tsbmRAppointments.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvAppointment.Rows.Count - 1
                            If .dgvAppointment.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvAppointment.Item("dgvColSelect", vC).Tag = True Then
                                    vIds += Val(.dgvAppointment.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateAppointmentReport(vIds, pMode)
                    ' Gathers ids the same way, over dgvVReport.
                    Case .tsbmPVisitReport.Name, .tsbmRVisitReport.Name
                        Dim vIds As String = ""
                        For vC = 0 To .dgvVReport.Rows.Count - 1
                            If .dgvVReport.Item("dgvColSelect", vC).Tag IsNot Nothing Then
                                If .dgvVReport.Item("dgvColSelect", vC).Tag = True Then
                                    vIds += Val(.dgvVReport.Item("dgvColId", vC).Value & "") & ","
                                End If
                            End If
                        Next
                        If vIds <> "" Then
                            vIds = Left(vIds, Len(vIds) - 1)
                        End If
                        GenerateVisitReport(vIds, pMode)
                    ' This report takes no row selection, so no grid is read.
                    Case .tsbmPBalanceSummary.Name, .tsbmRBalanceSummary.Name
                        GenerateBalanceSummaryReport(pMode)
                End Select
            End With
        Catch ex As Exception
            ' Only the exception's message reaches the user, and ShowReport returns normally after
            ' showing it.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
End Class
