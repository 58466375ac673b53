' Builds the column layout of every grid on the form held in mfrm: flights, hotels, appointments,
' expenses, advances, exchanges, the visit report, customers and the cash totals grid. For each
' grid it fills two string tables and hands both to addColumns. One table gives a cell type and a
' header caption for each column. The other gives the column name and a width. After that it
' tweaks single columns by name. For the first seven grids it also stores a tag array in a class
' field whose entries line up by index with that grid's columns. All steps share one Try, so a
' failure in one grid leaves that grid and every later grid unfinished.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class clsScheduler

    ''' <summary>
    ''' mfrm must already refer to the form when this runs; otherwise the first access to it throws
    ''' and only the warning message is shown.
    ''' </summary>
    Private Sub ArrangegridColumns()
		Try
            ' Each row is {cell type, caption}, and the three leading rows carry their own name as
            ' the type with no caption. Row i here describes the same column as row i of
            ' StrArrColumns, so both tables hold 13 rows in the same order. A new column must go
            ' in at the same index in both tables and in the tag array below.
            Dim StrArrCaption(,) As String = {{
                                                "ColSno", ""}, {
                                                "ColId", ""}, {
                                                "ColSelect", ""}, {
                                                "ComboBox", "From"}, {
                                                "ComboBox", "To"}, {
                                                "ComboBox", "Airline"}, {
                                                "TextBox", "PNR No."}, {
                                                "TextBox", "Flight No."}, {
                                                "TextBox", "Seat No."}, {
                                                "DateTime", "Dep. Date"}, {
                                                "DateTime", "Arr. Date"}, {
                                                "ComboBox", "Drop Off Mode"}, {
                                                "ComboBox", "Pick Up Mode"}}

            ' Each row is {column name, width as text}, and the three leading columns have a blank
            ' width. Names must be unique within a grid because the lines below look columns up by
            ' name.
            Dim StrArrColumns(,) As String = {
                                                {"dgvColSNo", ""},
                                                {"dgvColId", ""},
                                                {"dgvColSelect", ""},
                                                {"dgvColFrom", "100"},
                                                {"dgvColTo", "100"},
                                                {"dgvColAirLine", "100"},
                                                {"dgvColPNRNo", "80"},
                                                {"dgvColFlightNo", "80"},
                                                {"dgvColSeatNo", "80"},
                                                {"dgvColDepDate", "115"},
                                                {"dgvColArrDate", "115"},
                                                {"dgvColDOM", "105"},
                                                {"dgvColPUM", "100"}
                                             }

            ' The name lookups that follow depend on this call having created columns with exactly
            ' these names.
            addColumns(mfrm.dgvFlight, StrArrCaption, StrArrColumns)
            ' There are thirteen entries, one per column by index, and the non-empty ones sit on
            ' ComboBox columns. For example, index 3 is dgvColFrom, captioned "From" and tagged
            ' "FromId", and index 11 is dgvColDOM, tagged "DOMId". Reordering the columns without
            ' reordering this array moves the ids onto the wrong columns.
            ArrFlightTagColumn = {"", "", "", "FromId", "ToId", "AirLineId", "", "", "", "", "", "DOMId", "PUMId"}

            ' Fill gives the Airline column whatever width is left after the fixed-width columns,
            ' so the columns together span the grid as it resizes.
            mfrm.dgvFlight.columns("dgvColAirLine").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            '--for hotel grid
            StrArrCaption = {{
                                "ColSno", ""}, {
                                "ColId", ""}, {
                                "ColSelect", ""}, {
                                "ComboBox", "Name"}, {
                                "TextBox", "Address"}, {
                                "TextBox", "Confirmation Id"}, {
                                "TextBox", "Tel No."}, {
                                "ComboBox", "Room Type"}, {
                                "Date", "Check-In"}, {
                                "Date", "Check-Out"}, {
                                "TextBox", "Rate"}}


            ' Assigning new array literals to the same variables replaces them with 11-row arrays;
            ' the arrays already passed for the flight grid are not altered by this.
            StrArrColumns = {
                                {"dgvColSNo", ""},
                                {"dgvColId", ""},
                                {"dgvColSelect", ""},
                                {"dgvColName", "120"},
                                 {"dgvColAdd", "200"},
                                {"dgvColConfId", "105"},
                                {"dgvColTelNo", "100"},
                                {"dgvColRoomType", "100"},
                                {"dgvColCheckIn", "100"},
                                {"dgvColCheckOut", "100"},
                                {"dgvColRate", "80"}
                             }
            ' The hotel grid is built from the 11-row pair, using the same three leading columns
            ' as the flight grid.
            addColumns(mfrm.dgvHotel, StrArrCaption, StrArrColumns)
            ' The wide Address column absorbs the leftover width instead of the Name column.
            mfrm.dgvHotel.columns("dgvColAdd").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Index 3 (dgvColName, the Name combo) carries "HotelId" and index 7 (dgvColRoomType)
            ' carries "RommTypeId"; the other nine entries are blank.
            ArrHotelTagColumn = {"", "", "", "HotelId", "", "", "", "RommTypeId", "", "", ""}

            '--for appointments grid
            StrArrCaption = {
                                {"ColSno", ""}, {
                                    "ColId", ""}, {
                                    "ColSelect", ""}, {
                                    "Button", "..."}, {
                                    "DateTime", "Date"}, {
                                    "ComboBox", "Location"}, {
                                    "ComboBox", "Meeting With"}, {
                                    "TextBox", "Tel No."}, {
                                    "TextBox", "Mobile No."}, {
                                    "ComboBox", "Company"}, {
                                    "TextBox", "Subject"}}

            ' Index 3 is a Button column captioned "..." with a blank width, so this grid has four
            ' entries before its first data column.
            StrArrColumns = {
                                {"dgvColSNo", ""},
                                {"dgvColId", ""},
                                {"dgvColSelect", ""},
                                {"dgvColButton", ""},
                                {"dgvColDate", "120"},
                                {"dgvColLocation", "120"},
                                {"dgvColMeetingWith", "120"},
                                {"dgvColTelNo", "120"},
                                {"dgvColMobileNo", "120"},
                                {"dgvColCompany", "120"},
                                {"dgvColSubject", "200"}
                             }


            ' The appointment tables both hold 11 rows, matching row for row.
            addColumns(mfrm.dgvAppointment, StrArrCaption, StrArrColumns)
            ' The non-blank tags fall on the three ComboBox columns: 5 Location, 6 Meeting With, 9
            ' Company.
            ArrAppointmentTagColumn = {"", "", "", "", "", "LocationId", "MeetWithId", "", "", "CompanyId", ""}
            ' Subject is the column that stretches to fill the row.
            mfrm.dgvAppointment.columns("dgvColSubject").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            '--for expense grid
            StrArrCaption = {
                                {"ColSno", ""}, {
                                    "ColId", ""}, {
                                    "ColSelect", ""}, {
                                    "TextBox", "Description"}, {
                                    "TextBox", "Remarks"}, {
                                    "Date", "Date"}, {
                                    "ComboBox", "Category"}, {
                                    "ComboBox", "Payment Mode"}, {
                                    "ComboBox", "Currency"}, {
                                    "NTextBox", "Amount"}, {
                                    "NTextBox", "Ex. Rate"}, {
                                    "NTextBox", "Total in Base"}}


            ' There are twelve rows, and the three NTextBox columns, Amount, Ex. Rate and Total in
            ' Base, sit at indexes 9 to 11.
            StrArrColumns = {
                                {"dgvColSNo", ""},
                                {"dgvColId", ""},
                                {"dgvColSelect", ""},
                                {"dgvColDesc", "150"},
                                {"dgvColRemark", "200"},
                                {"dgvColDate", "100"},
                                {"dgvColCategory", "100"},
                                {"dgvColPymtMode", "105"},
                                {"dgvColCurrency", "100"},
                                {"dgvColAmount", "80"},
                                {"dgvColExRate", "80"},
                                {"dgvColBase", "90"}}


            ' The expense grid is built from the twelve-row pair.
            addColumns(mfrm.dgvExpense, StrArrCaption, StrArrColumns)
            ' Indexes 6, 7 and 8 fall on the Category, Payment Mode and Currency combos, while
            ' index 9, "Prmcoh", falls on the Amount column.
            ArrExpenseTagColumn = {"", "", "", "", "", "", "CategoryId", "PymtModeId", "CurrencyId", "Prmcoh", "", ""}
            ' Description takes the leftover width, even though Remarks has the larger fixed
            ' width.
            mfrm.dgvExpense.columns("dgvColDesc").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Users cannot type into Total in Base, so any value it shows has to be written by
            ' code.
            mfrm.dgvExpense.columns("dgvColBase").ReadOnly = True
            '---for advances grid
            StrArrCaption = {
                                {"ColSno", ""}, {
                                    "ColId", ""}, {
                                    "ColSelect", ""}, {
                                    "Date", "Date"}, {
                                    "ComboBox", "Trans Mode"}, {
                                    "NTextBox", "Amount"}, {
                                    "ComboBox", "Currency"}, {
                                    "TextBox", "Remarks"}}


            ' There are eight rows with no Button column, so data starts at index 3 with the Date
            ' column.
            StrArrColumns = {
                                {"dgvColSNo", ""},
                                {"dgvColId", ""},
                                {"dgvColSelect", ""},
                                {"dgvColDate", "100"},
                                {"dgvColMode", "120"},
                                {"dgvColAmount", "100"},
                                {"dgvColCurrency", "120"},
                                {"dgvColRemark", "200"}
                             }


            ' The advance grid is built from the eight-row pair.
            addColumns(mfrm.dgvAdvance, StrArrCaption, StrArrColumns)
            ' TransModeId sits at index 4 (Trans Mode) and CurrencyId at index 6 (Currency); the
            ' Amount column at 5 has no tag.
            ArrAdvanceTagColumn = {"", "", "", "", "TransModeId", "", "CurrencyId", ""}
            ' Remarks stretches to fill the row.
            mfrm.dgvAdvance.columns("dgvColRemark").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            '----for Exchange Grid
            StrArrCaption = {
                                {"ColSno", ""}, {
                                    "ColId", ""}, {
                                    "ColSelect", ""}, {
                                    "Date", "Date"}, {
                                    "ComboBox", "Exchange From"}, {
                                    "NTextBox", "Amount"}, {
                                    "ComboBox", "Exchange To"}, {
                                    "NTextBox", "Amount"}, {
                                    "NTextBox", "Ex. Rate"}, {
                                    "TextBox", "Remarks"}}

            ' Two columns share the caption "Amount" but have distinct names, dgvColFrAmount and
            ' dgvColToAmount, so code has to address them by name, not by header text.
            StrArrColumns = {
                                {"dgvColSNo", ""},
                                {"dgvColId", ""},
                                {"dgvColSelect", ""},
                                {"dgvColDate", "100"},
                                {"dgvColExFrom", "120"},
                                {"dgvColFrAmount", "100"},
                                {"dgvColExTo", "120"},
                                {"dgvColToAmount", "100"},
                                {"dgvColExRate", "100"},
                                {"dgvColRemark", "200"}
                             }

            ' The exchange grid is built from the ten-row pair.
            addColumns(mfrm.dgvExchange, StrArrCaption, StrArrColumns)
            ' ExchFromId sits at index 4 and ExchToId at index 6, on the two currency combos.
            ArrExchangeTagColumn = {"", "", "", "", "ExchFromId", "", "ExchToId", "", "", ""}
            ' Remarks stretches to fill the row.
            mfrm.dgvExchange.columns("dgvColRemark").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Ex. Rate is locked here, whereas in the expense grid it stays editable and Total in
            ' Base is the locked column.
            mfrm.dgvExchange.columns("dgvColExRate").ReadOnly = True

            '----For vreport Location and company
            StrArrCaption = {
                                {"ColSno", ""},
                                {"ColId", ""},
                                {"ColSelect", ""},
                                {"Button", "..."},
                                {"ComboBox", "Location"},
                                {"DateTime", "Date"},
                                {"ComboBox", "Company"},
                                {"TextBox", "Present"},
                                {"TextBox", "Agent"},
                                {"TextBox", "Present"},
                                {"TextBox", "Subject"},
                                {"TextBox", "Synopsis"},
                                {"TextBox", "Conclusion"},
                                {"TextBox", "Action"},
                                {"TextBox", "Recommendation"}
                            }

            ' There are fifteen rows. Location (150), Date (120), Company (150) and Subject (100)
            ' have nonzero widths, and eight columns have "0". The caption "Present" appears
            ' twice, told apart only by dgvColCompPresent and dgvColAgPresent.
            StrArrColumns = {
                                {"dgvColSNo", ""}, {
                                    "dgvColId", ""}, {
                                    "dgvColSelect", ""}, {
                                    "dgvColButton", ""}, {
                                    "dgvColLocation", "150"}, {
                                    "dgvColDate", "120"}, {
                                    "dgvColCompany", "150"}, {
                                    "dgvColCompPresent", "0"}, {
                                    "dgvColAgent", "0"}, {
                                    "dgvColAgPresent", "0"}, {
                                    "dgvColSubject", "100"}, {
                                    "dgvColSynopsis", "0"}, {
                                    "dgvColConclusion", "0"}, {
                                    "dgvColAction", "0"}, {
                                    "dgvColRecommendation", "0"}
                            }

            ' The visit report grid is built from the fifteen-row pair.
            addColumns(mfrm.dgvVReport, StrArrCaption, StrArrColumns)

            ' LocationId sits at index 4 and CompanyId at index 6; the other thirteen entries are
            ' blank.
            ArrReportTagColumn = {"", "", "", "", "LocationId", "", "CompanyId", "", "", "", "", "", "", "", ""}
            ' Subject is the only column set to fill.
            mfrm.dgvVReport.columns("dgvColSubject").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            '----Customer Grid

            StrArrCaption = {
                                {"ColId", ""},
                                {"TextBox", ""}
                            }

            ' The customer grid has just two columns, with no ColSno or ColSelect row and a blank
            ' caption on the name column. No tag array is stored for it.
            StrArrColumns = {
                                {"dgvColId", ""}, {
                                    "dgvColName", "120"}
                            }


            ' The customer grid is built from the two-row pair.
            addColumns(mfrm.dgvCustomer, StrArrCaption, StrArrColumns)
            ' The name column takes all the width left after the id column.
            mfrm.dgvCustomer.columns("dgvColName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            ' The cash totals grid has three columns, Currency as TextBox and Total as NTextBox,
            ' and no tag array is set for it.
            StrArrCaption = {
                                {"ColId", ""},
                                {"TextBox", "Currency"},
                                {"NTextBox", "Total"}
                            }
            ' The column names here match the caption rows index for index: id, currency, total.
            StrArrColumns = {
                                {"dgvColId", ""},
                                {"dgvColCurrency", "120"},
                                {"dgvColTotal", "100"}
                           }
            ' The cash totals grid is built from the three-row pair.
            addColumns(mfrm.dgvCOH, StrArrCaption, StrArrColumns)
            ' Currency fills the remaining width, and Total keeps its width of 100.
            mfrm.dgvCOH.columns("dgvColCurrency").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Both data columns are locked, so users cannot edit the totals grid.
            mfrm.dgvCOH.columns("dgvColCurrency").readonly = True
            mfrm.dgvCOH.columns("dgvColTotal").readonly = True

        Catch ex As Exception
            ' Err.Description holds the caught exception's message. Showing it instead of
            ' rethrowing lets the caller carry on with whichever grids were already built.
            ShowMessage(Err.Description, "Warning")

        End Try

    End Sub


End Class
