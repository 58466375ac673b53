''' <summary>
''' Gives names to integer codes for toolbar commands and to zero-based column indexes for several
''' grids, so other code can address a button or a cell by name. As Public members of a module, the
''' constants are reachable anywhere in the project without qualification. Most grid blocks follow
''' one layout: index 0 holds the record id, 1 the selection column, then the shown fields, with the
''' Id columns placed after them. Because the values are compile-time constants, changing one means
''' every grid laid out by it must agree on the new order.
''' </summary>
Module ModConstant
    'Global Constants

#Region "control constants"
    ''' <summary> new toolbar value </summary>
    Public Const gNew As Integer = 1
    ''' <summary> Edit toolbar value </summary>
    Public Const gEdit As Integer = 2
    ''' <summary> save toolbar value </summary>
    Public Const gSave As Integer = 3
    ''' <summary> cancel toolbar value </summary>
    Public Const gCancel As Integer = 4
    ''' <summary> Print toolbar value </summary>
    Public Const gPrint As Integer = 5
    ''' <summary> preview toolbar value </summary>
    Public Const gPreview As Integer = 6
    ''' <summary> export toolbar value </summary>
    Public Const gExport As Integer = 7
    ''' <summary> delete toolbar value </summary>
    Public Const gdelete As Integer = 8
    ''' <summary> find toolbar value </summary>
    Public Const gFind As Integer = 10
    ''' <summary>
    ''' Save As takes 13, after the record navigation codes 11 and 12 even though it is declared
    ''' before them. Record-level codes run from 1 to 13 with 9 unassigned, while the clipboard and
    ''' row codes start at 101, so a new code must not reuse either range.
    ''' </summary>
    Public Const gSaveAs As Integer = 13
    ''' <summary> previous record toolbar value </summary>
    Public Const gPreviousRecord As Integer = 11
    ''' <summary> next record toolbar value </summary>
    Public Const gNextRecord As Integer = 12
    ''' <summary> cut toolbar value </summary>
    Public Const gCut As Integer = 101
    ''' <summary> copy toolbar value </summary>
    Public Const gCopy As Integer = 102
    ''' <summary> paste toolbar value </summary>
    Public Const gPaste As Integer = 103
    ''' <summary> clear toolbar value </summary>
    Public Const gClear As Integer = 104
    ''' <summary> delete row toolbar value </summary>
    Public Const gDeleteRow As Integer = 105
    ''' <summary> insert row toolbar value </summary>
    Public Const gInsertRow As Integer = 106
#End Region

#Region "Common Columns in Grid"
    'set column value of grid
    'Common Usages 
    Public Const cntSchFRecId As Integer = 0
    ''' <summary>
    ''' Flight grid: the Id columns 14 to 18 pair with From, to, Airline, DOM and PUM in that order.
    ''' The highest index is 18, so the grid needs at least 19 columns.
    ''' </summary>
    Public Const cntSchFSelect As Integer = 1
    Public Const cntSchFFrom As Integer = 2
    Public Const cntSchFto As Integer = 3
    Public Const cntSchFAirline As Integer = 4
    Public Const cntSchFPNRNo As Integer = 5
    Public Const cntSchFFlightNo As Integer = 6
    Public Const cntSchFSeatNo As Integer = 7
    Public Const cntSchFDepartureDate As Integer = 8
    Public Const cntSchFDepartureTime As Integer = 9
    Public Const cntSchFArrivalDate As Integer = 10
    Public Const cntSchFArrivalTime As Integer = 11
    Public Const cntSchFDOM As Integer = 12
    Public Const cntSchFPUM As Integer = 13
    Public Const cntSchFFromId As Integer = 14
    Public Const cntSchFtoId As Integer = 15
    Public Const cntSchFAirlineId As Integer = 16
    Public Const cntSchFDOMId As Integer = 17
    Public Const cntSchFPUMId As Integer = 18

    ''' <summary>
    ''' Hotel grid: the two Id columns sit at 10 and 11, after the shown fields, which gives 12
    ''' columns in all.
    ''' </summary>
    Public Const cntSchHRecId As Integer = 0
    Public Const cntSchHSelect As Integer = 1
    Public Const cntSchHName As Integer = 2
    Public Const cntSchHAdd1 As Integer = 3
    Public Const cntSchHTelNo As Integer = 4
    Public Const cntSchHConfirmationId As Integer = 5
    Public Const cntSchHRoomType As Integer = 6
    Public Const cntSchHCheckIn As Integer = 7
    Public Const cntSchHCheckOut As Integer = 8
    Public Const cntSchHRate As Integer = 9
    Public Const cntSchHhotelId As Integer = 10
    Public Const cntSchHRoomTypeId As Integer = 11

    ''' <summary>
    ''' The Ids for Location, MeetingWith and Company take 11 to 13, and 14 holds a second record
    ''' id, AVRecId, so this grid needs 15 columns.
    ''' </summary>
    Public Const cntSchARecId As Integer = 0
    Public Const cntSchASelect As Integer = 1
    Public Const cntSchAVisitReport As Integer = 2
    Public Const cntSchADate As Integer = 3
    Public Const cntSchATime As Integer = 4
    Public Const cntSchALocation As Integer = 5
    Public Const cntSchAMeetingWith As Integer = 6
    Public Const cntSchAPTelNo1 As Integer = 7
    Public Const cntSchAPTelNo2 As Integer = 8
    Public Const cntSchACompany As Integer = 9
    Public Const cntSchAComments As Integer = 10
    Public Const cntSchALocationId As Integer = 11
    Public Const cntSchAMeetingWithId As Integer = 12
    Public Const cntSchACompanyId As Integer = 13
    Public Const cntSchAVRecId As Integer = 14

    ''' <summary>
    ''' Expense grid: the indexes are not declared in column order. TotalInBase is 13, the last
    ''' column, after the Id columns 10 to 12, so the grid needs 14 columns even though TotalInBase
    ''' is listed right after ExchRate.
    ''' </summary>
    Public Const cntExpRecId As Integer = 0
    Public Const cntExpSelect As Integer = 1
    Public Const cntExpDescription As Integer = 2
    Public Const cntExpRemarks As Integer = 3
    Public Const cntExpDate As Integer = 4
    Public Const cntExpCategory As Integer = 5
    Public Const cntExpPymtMode As Integer = 6
    Public Const cntExpTotal As Integer = 7
    Public Const cntExpCurrancy As Integer = 8
    Public Const cntExpExchRate As Integer = 9
    Public Const cntExpTotalInBase As Integer = 13
    Public Const cntExpPymtModeId As Integer = 10
    Public Const cntExpCurrancyId As Integer = 11
    Public Const cntExpCategoryId As Integer = 12


    ''' <summary>
    ''' Payment grid: Remarks is index 8, after ModeId at 6 and CurrencyId at 7, which gives 9
    ''' columns.
    ''' </summary>
    Public Const cntPymtRecId As Integer = 0
    Public Const cntPymtSelect As Integer = 1
    Public Const cntPymtDate As Integer = 2
    Public Const cntPymtMode As Integer = 3
    Public Const cntPymtAmount As Integer = 4
    Public Const cntPymtCurrency As Integer = 5
    Public Const cntPymtRemarks As Integer = 8
    Public Const cntPymtModeId As Integer = 6
    Public Const cntPymtCurrencyId As Integer = 7

    'Currancy Exchange 
    Public Const cntCurrRecId As Integer = 0
    ''' <summary>
    ''' Currency exchange grid: the two currency Id columns sit at 8 and 9, and Remarks is last at
    ''' 10, so the grid needs 11 columns.
    ''' </summary>
    Public Const cntCurrSelect As Integer = 1
    Public Const cntCurrDate As Integer = 2
    Public Const cntCurrSCurrency As Integer = 3
    Public Const cntCurrSAmt As Integer = 4
    Public Const cntCurrDCurrency As Integer = 5
    Public Const cntCurrDAmt As Integer = 6
    Public Const cntCurrExRate As Integer = 7
    Public Const cntCurrRemarks As Integer = 10
    Public Const cntCurrSCurrId As Integer = 8
    Public Const cntCurrDCurrId As Integer = 9


    ' Visit Report
    Public Const cntSchVRecId As Integer = 0
    ''' <summary>
    ''' Visit report grid: 15 and 16 hold the Location and Customer Ids, and 17 and 18 hold SchAId
    ''' and SchARowNo, which gives 19 columns.
    ''' </summary>
    Public Const cntSchVSelect As Integer = 1
    Public Const cntSchVDetailButton As Integer = 2
    Public Const cntSchVLocation As Integer = 3
    Public Const cntSchVDate As Integer = 4
    Public Const cntSchVTime As Integer = 5
    Public Const cntSchVCustomer As Integer = 6
    Public Const cntSchVCustPresent As Integer = 7
    Public Const cntSchVAgent As Integer = 8
    Public Const cntSchVAgentPresent As Integer = 9
    Public Const cntSchVSubject As Integer = 10
    Public Const cntSchVSynopsis As Integer = 11
    Public Const cntSchVConclusion As Integer = 12
    Public Const cntSchVAction As Integer = 13
    Public Const cntSchVRecommendation As Integer = 14
    Public Const cntSchVLocationId As Integer = 15
    Public Const cntSchVCustomerId As Integer = 16
    Public Const cntSchVSchAId As Integer = 17
    Public Const cntSchVSchARowNo As Integer = 18

    ' Cash Out Holding
    Public Const cntCOHCurrId As Integer = 0
    ''' <summary>
    ''' The cash-out holding grid has no record id or selection column. Index 0 is the currency id,
    ''' followed by the name and the amount, three columns in all.
    ''' </summary>
    Public Const cntCOHCurrName As Integer = 1
    Public Const cntCOHAmount As Integer = 2

#End Region

End Module
