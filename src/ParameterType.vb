''' <summary>
''' Group ids of ParameterMaster (Prm_PrmGId), as seeded in ParameterGroupMaster by
''' ModDatabase. Only the groups the import uses are named here.
''' </summary>
Public Enum ParameterType
    ''' <summary> PAYMODE </summary>
    PaymentMode = 3
    ''' <summary> EXPCTG </summary>
    ExpenseCategory = 4
    ''' <summary> TRANSMODE </summary>
    TransactionMode = 5
    ''' <summary> PLACE </summary>
    PlaceVisited = 6
    ''' <summary> PERSONNEL </summary>
    MeetingWith = 11
    ''' <summary> OTHERS (customers and companies) </summary>
    CompanyName = 12
End Enum
