Imports ADOX
Imports System.Data.OleDb
''' <summary>
''' Creates the Jet database file Data.ttd and fills it with its tables, indexes and seed rows.
''' CreateNewDatabase first builds an empty password-protected file through an ADOX Catalog and
''' releases that catalog connection. It then opens the shared AccessConn on the same connection
''' string and runs one DDL or INSERT statement after another through a single reused OleDbCommand.
''' The schema holds a trip header table, detail tables keyed by a trip id column, master lists, a
''' parameter group and parameter lookup pair, and a one-row DefaultData settings table. The Finally
''' block closes and clears AccessConn, and deletes the file when a failure happens after the file
''' was created.
''' </summary>
Module ModDatabase

#Region "Create Database"
    ''' <summary>
    ''' Builds Data.ttd with every table, index and seed row, but only when the file does not exist
    ''' yet. It returns True both after building the file and when the file is already present, and
    ''' returns False after any exception.
    ''' </summary>
    Public Function CreateNewDatabase() As Boolean
        ' The catalog is used only to create the empty database file. It is released right after
        ' Catalog.Create on the success path, and the Finally block closes it if a failure left it
        ' set.
        Dim TTCatalog As New Catalog
        ' A single command object carries every CREATE and INSERT statement in turn. Only its
        ' CommandText changes between statements, and it stays bound to the one AccessConn opened
        ' below.
        Dim cmdCommand As OleDbCommand = Nothing
        ' strCreate is reused for every statement, and once for the narration text before the
        ' DefaultData insert. It holds only the statement currently being prepared.
        Dim strCreate As String
        ' filePath is declared outside the Try block because the Finally block needs it to delete
        ' a partly built file.
        Dim filePath As String = ""
        ' blnCreated is set only after Catalog.Create succeeds, so the Finally block never deletes
        ' a file that existed before this call. When the file is already present it stays False,
        ' and that file is left alone even on an error.
        Dim blnCreated As Boolean = False
        ' Assigning to the function name sets the return value. It stays False until every
        ' statement has run.
        CreateNewDatabase = False

        ' There is no transaction around the statements below. Each statement is committed as it
        ' runs, so after a failure the earlier tables and rows remain in the file until the
        ' Finally block deletes it.
        Try
            ' These three locals exist only inside the Try block. The Catch and Finally blocks use
            ' filePath and blnCreated instead.
            Dim strDataSource As String
            Dim strPassword As String
            Dim strProvider As String
            ' The path comes from the process working directory, not the executable folder, so a
            ' different working directory makes this check and create a different file.
            filePath = My.Computer.FileSystem.CurrentDirectory & "\"
            ' The result is the working directory, a backslash and Data.ttd.
            filePath = filePath & "Data.ttd"
            ' The password literal is placed unchanged into the connection string built next, so
            ' it must not contain a semicolon or other characters that break that string.
            strPassword = "YOUR_DB_PASSWORD"

            ' The password is applied when Catalog.Create builds the file, so every later
            ' connection to Data.ttd must send the same Jet OLEDB:Database Password.
            strProvider = "Provider=MicroSoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & filePath & ";Jet OLEDB:Database Password=" & strPassword
            ' The same string is passed to Catalog.Create and to the OleDbConnection, so the file
            ' is created and later opened with the same provider, path and password.
            strDataSource = strProvider

            ' Dir returns an empty string when nothing matches, so a length of zero means the file
            ' is missing. An existing file is left as it is, and its schema is not checked.
            If Len(Dir(filePath)) <= 0 Then
                ' Catalog.Create makes the empty database file and leaves the catalog's
                ' ActiveConnection open on it, which is why that connection is closed explicitly
                ' before the next connection opens.
                TTCatalog.Create(strDataSource)
                ' The flag is raised immediately after creation, so any exception from this point
                ' on, even while closing the catalog, marks the new file for deletion in Finally.
                blnCreated = True
                ' The ADOX connection is closed and released before the OleDb connection opens the
                ' same file.
                TTCatalog.ActiveConnection.close()
                ' Setting the catalog to Nothing tells the Finally block that there is no catalog
                ' connection left to close.
                TTCatalog = Nothing
                ' AccessConn is not declared in this function. The Finally block closes it and
                ' sets it to Nothing, so it never stays open after this call.
                AccessConn = New OleDbConnection
                AccessConn.ConnectionString = strDataSource
                ' Open uses the password given at creation. A mismatch here would throw, and the
                ' Finally block would then delete the new file.
                AccessConn.Open()
                cmdCommand = New OleDbCommand
                cmdCommand.Connection = AccessConn
                ' Every statement below is plain text SQL with no parameters, so all values,
                ' including dates, are written directly into the statement text.
                cmdCommand.CommandType = CommandType.Text
                ' No table uses AUTOINCREMENT and no statement declares a foreign key. Every Id
                ' must be supplied on insert, and the links between tables are plain integer
                ' columns.
                strCreate = "CREATE TABLE AppointmentDetail (SchA_Id integer Primary key," + _
                                                                                            "SchA_Schid integer," + _
                                                                                            "SchA_Date DATETIME," + _
                                                                                            "SchA_LocationId integer," + _
                                                                                            "SchA_MwithId  integer," + _
                                                                                            "SchA_PTelNo1 TEXT(127)," + _
                                                                                            "SchA_PTelNo2 TEXT(127)," + _
                                                                                            "SchA_CompNameId  integer," + _
                                                                                            "SchA_CompTelNo TEXT(127)," + _
                                                                                            "SchA_Comment MEMO," + _
                                                                                            "SchA_SchVId integer," + _
                                                                                            "ModifiedBy integer," + _
                                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                ' For DDL statements the row count returned by ExecuteNonQuery is not meaningful,
                ' and it is ignored here and for the INSERTs that follow.
                cmdCommand.ExecuteNonQuery()

                ' The index keys are trip id, then date, then row id, so the rows of one
                ' SchA_Schid are kept in date order, with ties broken by id.
                strCreate = "CREATE INDEX Idx_Appointment ON AppointmentDetail (SchA_Schid,SchA_Date,SchA_Id)"
                ' Each CREATE INDEX runs after the CREATE TABLE for its table, because Jet cannot
                ' index a table that does not exist yet. Keep that order when adding tables.
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' In Jet, NUMBER is a double, so Curr_Rate and the amount columns below are
                ' floating point, not currency.
                strCreate = "CREATE TABLE CurrencyMaster (Curr_Id integer Primary key," + _
                                                    "Curr_Name TEXT(50)," + _
                                                    "Curr_Rate number," + _
                                                    "Curr_IsDefault Bit," + _
                                                    "ModifiedBy integer," + _
                                                    "ModifiedDate DATETIME)"
                ' Curr_IsDefault is a Jet Bit column, which stores True as -1 and False as 0, the
                ' same convention the seed INSERTs below use for the other Bit columns.
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' Two currencies with the same name make the insert fail with an error.
                strCreate = "CREATE UNIQUE INDEX UNX_Currency ON CurrencyMaster (Curr_Name)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' Unlike ExpenceDetail and RecPayDetail, this table has no rate column. It stores
                ' two currency id columns, each paired with its own NUMBER amount, so any rate
                ' between them has to be derived from the two amounts.
                strCreate = "CREATE TABLE CurrExchangeDetail (Ex_Id integer Primary key," + _
                                                                            "Ex_SchId integer, " + _
                                                                            "Ex_Date DateTime," + _
                                                                            "Ex_SCurrId integer," + _
                                                                            "Ex_SAmt NUMBER," + _
                                                                            "Ex_DCurrId integer," + _
                                                                            "Ex_DAmt NUMBER," + _
                                                                            "Ex_Remarks text (255)," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' This index uses the same key pattern as the other detail tables: the trip id,
                ' then the row date, then the row id.
                strCreate = "CREATE INDEX IDX_Exchange ON CurrExchangeDetail (Ex_SchId,Ex_Date,Ex_Id)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' CustomerList holds names for a trip as text. No column links these rows to
                ' ScC_Id values in other tables.
                strCreate = "CREATE TABLE CustomerList (ScC_Id integer Primary key," + _
                                                                            "ScC_SchId integer, " + _
                                                                            "ScC_CustName text(127)," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' The index is not unique, so the same customer name can be listed twice for one
                ' trip. With the name as the second key, a trip's customers are kept in name
                ' order.
                strCreate = "CREATE INDEX Idx_Customer ON CustomerList (ScC_SchId,ScC_CustName)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' DefaultData has no key. The code below inserts exactly one row into it.
                strCreate = "CREATE TABLE DefaultData (ShowStart Bit," + _
                                                                            "Narration Memo," + _
                                                                            "DateFormat text(25)," + _
                                                                            "RegCompName text(50)," + _
                                                                            "RegUsrName text(50)," + _
                                                                            "SM_ICB Bit," + _
                                                                            "SM_DTPeriod Bit, " + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                ' Every column here is nullable and there is no key, so nothing in the schema
                ' prevents a second row. The single row exists only because of the seed insert at
                ' the end of this method.
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' Emp_IsDefault is a Bit column. The schema does not limit how many employees can
                ' have it set to True.
                strCreate = "CREATE TABLE EmployeeMaster (Emp_Id integer Primary key," + _
                                                                                                "Emp_Code Text(25)," + _
                                                                                                "Emp_Name text(127)," + _
                                                                                                "Emp_CompName text(127)," + _
                                                                                                "Emp_Address1 Text(127)," + _
                                                                                                "Emp_Address2 Text(127)," + _
                                                                                                "Emp_Address3 Text(127)," + _
                                                                                                "Emp_City Text(127)," + _
                                                                                                "Emp_State text(127)," + _
                                                                                                "Emp_Zip Text(25)," + _
                                                                                                "Emp_Country Text(127)," + _
                                                                                                "Emp_PhoneNo Text(127)," + _
                                                                                                "Emp_MobileNo Text(127)," + _
                                                                                                "Emp_Email Text(127)," + _
                                                                                                "Emp_IsDefault Bit," + _
                                                                                                "ModifiedBy integer," + _
                                                                                                "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                ' The two unique indexes that follow are created after the table and before any
                ' employee row exists, so they cannot fail on existing data here.
                cmdCommand.ExecuteNonQuery()

                ' Emp_Name and Emp_Code are unique on their own, so an employee insert fails if
                ' either value repeats.
                strCreate = "CREATE UNIQUE INDEX UDX_EmpName ON EmployeeMaster (Emp_Name)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "CREATE UNIQUE INDEX UDX_EmpCode ON EmployeeMaster (Emp_Code)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' ExpD_CustName and ExpD_Location are stored as text, while AppointmentDetail
                ' keeps its location as an integer id. ExpD_CurrRate and ExpD_Amount are Jet
                ' NUMBER (double) columns.
                strCreate = "CREATE TABLE ExpenceDetail (ExpD_id integer Primary key," + _
                                                                            "ExpD_SchId integer," + _
                                                                            "ExpD_CustName text(255)," + _
                                                                            "ExpD_Location text(175)," + _
                                                                            "ExpD_ExpDate DateTime," + _
                                                                            "ExpD_Description text(175)," + _
                                                                            "ExpD_Remarks text(255)," + _
                                                                            "ExpD_PMPrmId Integer," + _
                                                                            "ExpD_CurrId Integer," + _
                                                                            "ExpD_CurrRate NUMBER," + _
                                                                            "ExpD_Amount NUMBER," + _
                                                                            "ExpD_CtgPrmId Integer," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' The index orders a trip's expenses by ExpD_ExpDate and then by ExpD_id.
                strCreate = "CREATE INDEX Idx_Expense ON ExpenceDetail (ExpD_SchId,ExpD_ExpDate,ExpD_id)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' There is no space between FlightDetail and the opening parenthesis. Jet accepts
                ' this as written.
                strCreate = "CREATE TABLE FlightDetail(SchF_Id integer Primary key," + _
                                                                            "SchF_Schid Integer," + _
                                                                            "SchF_FromId integer," + _
                                                                            "SchF_ToId integer," + _
                                                                            "SchF_AirlineId integer," + _
                                                                            "SchF_PNRNo Text(127)," + _
                                                                            "SchF_FlightNo Text(127)," + _
                                                                            "SchF_SeatNo Text(50)," + _
                                                                            "SchF_Rate NUMBER," + _
                                                                            "SchF_Departure Datetime," + _
                                                                            "SchF_Arrival Datetime," + _
                                                                            "SchF_DOMId integer," + _
                                                                            "SchF_POMId integer," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' Flights of one trip are ordered by SchF_Departure. SchF_Arrival is not part of
                ' any index.
                strCreate = "CREATE INDEX Idx_Flight ON FlightDetail (SchF_Schid,SchF_Departure,SchF_Id)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' SchH_Rate is text, unlike the numeric SchF_Rate, so a hotel rate must be
                ' converted before any arithmetic.
                strCreate = "CREATE TABLE HotelDetail (SchH_Id integer Primary key," + _
                                                                            "SchH_Schid integer," + _
                                                                            "SchH_HotelId integer," + _
                                                                            "SchH_Address Memo," + _
                                                                            "SchH_TelNo text(175)," + _
                                                                            "SchH_CommId text(127)," + _
                                                                            "SchH_RTypeId integer," + _
                                                                            "SchH_CheckIn datetime, " + _
                                                                            "SchH_CheckOut datetime," + _
                                                                            "SchH_Rate text(127)," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                ' SchH_CommId is a text column even though its name ends in Id, unlike
                ' SchH_HotelId and SchH_RTypeId, which are integers.
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' Hotel rows of a trip are ordered by SchH_CheckIn, then by SchH_Id.
                strCreate = "CREATE INDEX Idx_Hotel ON HotelDetail (SchH_Schid,SchH_CheckIn,SchH_Id)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' The groups classify the lookup rows in ParameterMaster, and Prm_PrmGId in each
                ' row holds a PrmG_Id.
                strCreate = "CREATE TABLE ParameterGroupMaster (PrmG_Id integer Primary key," + _
                                                                                                "PrmG_Name text(50)," + _
                                                                                                "PrmG_Description text(255)," + _
                                                                                                "PrmG_Editable Bit," + _
                                                                                                "ModifiedBy integer," + _
                                                                                                "ModifiedDate DATETIME)"
                ' PrmG_Editable is a Bit column. Every seeded group below sets it to -1 (True).
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' The group names seeded below are all distinct, so these inserts pass this unique
                ' index. Any new seed group needs a name not already used.
                strCreate = "CREATE UNIQUE INDEX UNX_PrmGroup ON ParameterGroupMaster (PrmG_Name)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' Prm_Description is text(225), one of the few lengths here that is not 25, 50,
                ' 127, 175 or 255. Values longer than 225 characters are rejected on insert.
                strCreate = "CREATE TABLE ParameterMaster (Prm_Id integer Primary key," + _
                                                                                                "Prm_PrmGId Integer," + _
                                                                                                "Prm_Name text(127)," + _
                                                                                                "Prm_Description text(225)," + _
                                                                                                "Prm_Editable Bit," + _
                                                                                                "ModifiedBy integer," + _
                                                                                                "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                ' The composite unique index is created before any parameter row is inserted, so
                ' every seed row must differ from the others in group id or name.
                cmdCommand.ExecuteNonQuery()

                ' Uniqueness is per group. A second 'Cash' under group 3 fails, but the same name
                ' under group 4 is accepted.
                strCreate = "CREATE UNIQUE INDEX UNX_Parameter ON ParameterMaster (Prm_PrmGId,Prm_Name)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' RP_Amount and RP_CurrRate are NUMBER (double) columns. RP_ModePrmId and
                ' RP_CurrId are plain integers with no constraint behind them.
                strCreate = "CREATE TABLE RecPayDetail (RP_Id integer Primary key," + _
                                                                                "RP_SchId Integer," + _
                                                                                "RP_Date Datetime," + _
                                                                                "RP_ModePrmId Integer," + _
                                                                                "RP_Amount NUMBER," + _
                                                                                "RP_CurrId integer," + _
                                                                                "RP_CurrRate Number," + _
                                                                                "RP_Remarks text(255)," + _
                                                                                "ModifiedBy integer," + _
                                                                                "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' Receipts and payments of one trip are ordered by RP_Date and then RP_Id.
                strCreate = "CREATE INDEX Idx_RecPay ON RecPayDetail (RP_SchId,RP_Date,RP_Id)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' The *_SchId and *_Schid columns of the detail tables are integers with no
                ' constraint tying them to Sch_Id.
                strCreate = "CREATE TABLE SchedulerMaster (Sch_Id integer Primary key," + _
                                                                            "Sch_Name text(127)," + _
                                                                            "Sch_From Datetime," + _
                                                                            "Sch_To Datetime," + _
                                                                            "Sch_CompId integer," + _
                                                                            "Sch_EmpId integer," + _
                                                                            "Sch_Narration Memo," + _
                                                                            "Sch_BCurrId Integer," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' This index is not unique, so two trips can share a name.
                strCreate = "CREATE INDEX IDX_Schedule ON SchedulerMaster (Sch_Name)"
                ' This index supports lookups and sorting by Sch_Name only. Sch_From, Sch_To and
                ' the id columns are not indexed beyond the primary key.
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' VisitReport keeps both a text SchV_Customer and an integer SchV_CustomerId, and
                ' most of its narrative columns are Memo, which has no length limit in the column
                ' definition.
                strCreate = "CREATE TABLE VisitReport (SchV_Id integer Primary key," + _
                                                                            "SchV_SchId Integer," + _
                                                                            "SchV_LocationId  integer," + _
                                                                            "SchV_Date Datetime," + _
                                                                            "SchV_Customer Text(127)," + _
                                                                            "SchV_CustomerId Integer," + _
                                                                            "SchV_CustPresent Memo," + _
                                                                            "SchV_Agent Text(127)," + _
                                                                            "SchV_AgentPresent Memo," + _
                                                                            "SchV_Subject text(127)," + _
                                                                            "SchV_Synopsis memo," + _
                                                                            "SchV_Conclusion Memo," + _
                                                                            "SchV_Action Memo," + _
                                                                            "SchV_Recommendation memo," + _
                                                                            "ModifiedBy integer," + _
                                                                            "ModifiedDate DATETIME)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()
                ' Unlike the other detail indexes, this one has no date column, so a trip's visit
                ' reports are ordered by SchV_Id rather than by SchV_Date.
                strCreate = "CREATE INDEX Idx_VisitReport ON VisitReport (SchV_SchId,SchV_Id)"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                'Insert Statement
                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                " values(3,'PAYMODE','Payment Mode',-1,1,'" & Now() & "')"
                ' Now() is turned into text by string concatenation using the current culture's
                ' date format and wrapped in single quotes. Jet must parse that text back into the
                ' DATETIME column, so how the date is read depends on the machine's regional
                ' settings.
                cmdCommand.CommandText = strCreate
                ' Group ids are seeded from 3 to 13 with no gaps. Ids 1 and 2 are not seeded, so
                ' the next free group id is not simply the row count plus one.
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(4,'EXPCTG','Expense Category',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(5,'TRANSMODE','Transaction Mode',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                ' Every group row sets ModifiedBy to 1 and PrmG_Editable to -1. Only the group id,
                ' name and description vary.
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(6,'PLACE','Place',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(7,'AIRLINE','Air Line',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(8,'HOTEL','Hotel',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                ' A failure in any one of these inserts, such as a duplicate name on UNX_PrmGroup,
                ' jumps to the Catch block and skips all the remaining seeds.
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(9,'PUPMODE','Mode of Pick Up',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(10,'ROOMTYPE','Room Type',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(11,'PERSONNEL','Personnel',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(12,'OTHERS','Others',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' The name contains a space and has 15 characters, which fits within PrmG_Name
                ' text(50).
                strCreate = "Insert Into ParameterGroupMaster( PrmG_Id,PrmG_Name,PrmG_Description,PrmG_Editable,ModifiedBy,ModifiedDate) " & _
                                            " values(13,'MEMBERSHIP CARD','Membership Card',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                'Insert Parameter master 
                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Description,Prm_Editable,ModifiedBy,ModifiedDate) values(7,3,'Cash','1',0,1,'" & Now() & "')"
                ' The four rows of group 3 are created non-editable (0) and store '1' or '0' in
                ' the text column Prm_Description. Cash and Personal Cash get '1', and the two
                ' credit card rows get '0'.
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' The Prm_Id values of group 3 are not consecutive (7, 8, 16, 17), so code that
                ' looks these rows up should use their ids or names rather than a range.
                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Description,Prm_Editable,ModifiedBy,ModifiedDate) values(8,3,'Credit Card','0',0,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Description,Prm_Editable,ModifiedBy,ModifiedDate) values(16,3,'Personal Cash','1',0,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' This name has 20 characters, within Prm_Name text(127). It is unique within
                ' group 3, which the composite index requires.
                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Description,Prm_Editable,ModifiedBy,ModifiedDate) values(17,3,'Personal Credit Card','0',0,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                ' The expense categories leave Prm_Description out, so it is Null for them, and
                ' they are created editable (-1).
                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable,ModifiedBy,ModifiedDate) values(9,4,'Hotel',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable,ModifiedBy,ModifiedDate) values(10,4,'Restaurant',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                ' Each expense category name appears only once in group 4, so these inserts pass
                ' UNX_Parameter.
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable,ModifiedBy,ModifiedDate) values(11,4,'Transport',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable,ModifiedBy,ModifiedDate) values(12,4,'Entertainment',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                cmdCommand.ExecuteNonQuery()

                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable,ModifiedBy,ModifiedDate) values(13,4,'Others',-1,1,'" & Now() & "')"
                cmdCommand.CommandText = strCreate
                ' 'Others' is both a parameter name here under group 4 and the description of
                ' group 12. The two live in different tables, so no unique index compares them.
                cmdCommand.ExecuteNonQuery()

                ' Group 5 gets its single Advance row here. Groups 6 to 13 get no seed rows and
                ' start empty. The ids used are 7 to 13 and 15 to 17, so no seed row has id 14.
                strCreate = "Insert Into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable,ModifiedBy,ModifiedDate) values(15,5,'Advance',0,1,'" & Now() & "')"
                ' Unlike the expense categories, this row is created non-editable (0).
                cmdCommand.CommandText = strCreate
                ' Every ParameterMaster seed points to group 3, 4 or 5. No column constraint makes
                ' Prm_PrmGId refer to an existing group.
                cmdCommand.ExecuteNonQuery()

                ' strCreate first holds the narration text and is then overwritten by the INSERT
                ' that embeds it. The text is placed inside a single-quoted SQL literal, so it
                ' must not contain a single quote.
                strCreate = "This form should be compiled in its entirety.The expenses in local currency should be transfered in home currency applying the rate prevailing at the time of exchange.The receipts and/or bills should be marked with progressive serial numbers on the right hand top corner, and the same numbers should correspond to the serial numbers mentioned  in the form."
                ' ShowStart, SM_ICB and SM_DTPeriod start True (-1). DateFormat, RegCompName and
                ' RegUsrName start as empty strings, not Null.
                strCreate = "Insert Into DefaultData (ShowStart,Narration,DateFormat,RegCompName,RegUsrName,SM_ICB,SM_DTPeriod,ModifiedBy,ModifiedDate)" & _
                                                          "values(-1,'" & strCreate & "','','','',-1,-1,1,'" & Now() & "')"
                ' The statement sets all nine DefaultData columns. Apart from the narration and
                ' the three empty strings, the values are the same Bit, ModifiedBy and Now()
                ' pattern used for the other seed rows.
                cmdCommand.CommandText = strCreate
                ' This is the last statement of the build, so reaching the next line means every
                ' table, index and seed row was written.
                cmdCommand.ExecuteNonQuery()

                AccessConn.Close()
                ' Clearing AccessConn here means the Finally block finds Nothing and skips its own
                ' close on the success path.
                AccessConn = Nothing
            End If
            ' This line is also reached when the file already existed and no statement ran.
            CreateNewDatabase = True
        Catch Ex As Exception
            ' A failure after Catalog.Create removes the partly built Data.ttd in the Finally
            ' block, so the next call builds it again.
            ShowMessage(Ex.Message, "Warning")
            ' Setting False here is what the Finally block tests, together with blnCreated, to
            ' decide whether to remove the new file.
            CreateNewDatabase = False
        Finally
            ' The Finally block runs on both paths. On the exception path the connection may still
            ' be open, so it is closed here before the reference is cleared.
            If AccessConn IsNot Nothing Then
                ' This check also runs when the file already existed, so an AccessConn left open
                ' by other code before this call is closed and cleared here as well.
                If AccessConn.State = ConnectionState.Open Then
                    AccessConn.Close()

                End If
                ' AccessConn is cleared on every path, so any caller that needs a connection
                ' afterwards must create and open a new one.
                AccessConn = Nothing
            End If
            ' Example: if the UDX_EmpCode index throws on a fresh build, blnCreated is True and
            ' the result is False, so the file is removed. If Data.ttd already existed, blnCreated
            ' is False and nothing is deleted, whatever the result.
            If blnCreated AndAlso Not CreateNewDatabase Then
                Try
                    ' The catalog is still set only when the failure happened between
                    ' Catalog.Create and the line that clears it. The empty Catch keeps a close
                    ' error from escaping the Finally block.
                    If TTCatalog IsNot Nothing Then TTCatalog.ActiveConnection.close()
                Catch
                End Try
                ' The reference is cleared whether or not the close succeeded, so the COM catalog
                ' object is no longer held when the file is deleted.
                TTCatalog = Nothing
                Try
                    ' ReleaseObjectPool lets OLE DB pooling release provider connections once the
                    ' last one is closed, so that a pooled connection does not keep Data.ttd open
                    ' during the delete that follows.
                    OleDbConnection.ReleaseObjectPool()
                    ' File.Delete does not throw when the file is absent. Any other error here is
                    ' swallowed by the empty Catch, so the method still returns False and never
                    ' raises from this cleanup.
                    System.IO.File.Delete(filePath)
                Catch
                End Try
            End If
        End Try
    End Function
#End Region

End Module
