Option Explicit On
Imports System.Data.OleDb

Partial Public Class clsScheduler

    ''' <summary>
    ''' Reads one ParameterMaster row by id and copies its description parts into appointment row
    ''' RowIndex: Tel No., Mobile No., Company text and Company Tag.
    ''' </summary>
    Public Sub GetPersonalDetails(ByVal PersonId As Integer, ByVal RowIndex As Integer)
        Dim ArrPerson() As String
        Dim DtPerson As DataTable = Nothing
        Dim chvQuery As String = Nothing

        Try

            chvQuery = "Select Prm_description from ParameterMaster where Prm_Id=" & PersonId
            DtPerson = New DataTable()
            ' DAAdapter is a class-level field; the Finally disposes it and sets it to Nothing.
            DAAdapter = New OleDbDataAdapter(chvQuery, AccessConn)
            DAAdapter.Fill(DtPerson)
            DAAdapter.Dispose()

            If DtPerson.Rows.Count > 0 Then
                ' The extra Chr(157) gives at least two parts, and the ReDim widens to five, so
                ' indexes 0 to 3 always exist. For "555" the parts are "555" and "", and indexes 2
                ' to 4 are Nothing.
                ArrPerson = Split(DtPerson.Rows(0).Item("Prm_description") & Chr(157), Chr(157))
                ReDim Preserve ArrPerson(4)
                mfrm.dgvAppointment.item("dgvColTelNo", RowIndex).value = ArrPerson(0)
                mfrm.dgvAppointment.item("dgvColMobileNo", RowIndex).value = ArrPerson(1)
                mfrm.dgvAppointment.item("dgvColCompany", RowIndex).value = ArrPerson(2)
                mfrm.dgvAppointment.item("dgvColCompany", RowIndex).Tag = ArrPerson(3)
            End If

            DtPerson.Dispose()

        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            If Not DtPerson Is Nothing Then
                DtPerson.Dispose()
                DtPerson = Nothing
            End If
            If Not DAAdapter Is Nothing Then
                DAAdapter.Dispose()
                DAAdapter = Nothing
            End If

        End Try

    End Sub
    Public Sub GetHotelAddressDetails(ByVal HotelId As Integer, ByVal RowIndex As Integer)
        Dim ArrP() As String
        Dim CmdGetPer As OleDbCommand = Nothing
        Dim chvCompAdd As String

        Try
            CmdGetPer = New OleDbCommand
            CmdGetPer.Connection = AccessConn
            CmdGetPer.CommandType = CommandType.Text
            CmdGetPer.CommandText = "Select Prm_description from ParameterMaster where Prm_Id=" & HotelId
            ' Unlike an adapter's Fill, ExecuteScalar needs AccessConn already open. With no
            ' matching row it returns Nothing, which & "" turns into "", so both cells are
            ' cleared.
            chvCompAdd = CmdGetPer.ExecuteScalar() & ""
            ArrP = Split(chvCompAdd, Chr(157))
            ' Padding lets ArrP(1) be read when the description has no Chr(157) separator.
            ReDim Preserve ArrP(2)
            mfrm.dgvHotel.item("dgvColAdd", RowIndex).value = ArrP(0)
            mfrm.dgvHotel.item("dgvColTelNo", RowIndex).value = ArrP(1)

        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            If Not CmdGetPer Is Nothing Then
                CmdGetPer.Dispose()
                CmdGetPer = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Rounds through FormatNumber text, e.g. 2.456 with 2 decimals gives "2.46", then 2.46.
    ''' Nothing, blank, non-numeric or failing input returns 0.
    ''' </summary>
    Public Function GetDoubleValue(ByVal Value As Object, ByVal NDecimels As Integer) As Double
        Try
            If Value Is Nothing Then Return 0
            If Trim(Value) = "" Then Return 0
            If Not IsNumeric(Value) Then Return 0
            GetDoubleValue = CDbl(FormatNumber(Value, NDecimels, False, True, False))
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reloads only the To cell of row RowIndex with every PLACE except FromId, e.g. 7 adds "Prm_Id
    ''' &lt;&gt;7". ArrLocTo, also used by FillComboBox for the whole To column, gets this shorter
    ''' list.
    ''' </summary>
    Public Function ComboChange(ByVal dgv As DataGridView, ByVal RowIndex As Integer, ByVal FromId As Integer) As Boolean
        Dim strQuery As String
        Dim da As OleDbDataAdapter = Nothing
        Dim dt As DataTable = Nothing
        Try
            If dgv.CurrentCell Is Nothing Then Exit Function
            strQuery = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PLACE' " & _
                       " and Prm_Id <>" & FromId & " Order By Prm_Name"
            da = New OleDbDataAdapter(strQuery, AccessConn)
            dt = New DataTable
            da.Fill(dt)
            da.Dispose()

            LoadComboBox(dgv.Item("dgvColTo", RowIndex), dt, ArrLocTo, True, True)

            dt.Dispose()
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

End Class
