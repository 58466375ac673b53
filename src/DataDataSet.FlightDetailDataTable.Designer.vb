Option Strict Off
Option Explicit On

Partial Public Class DataDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class BalanceSummaryCreditDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.BalanceSummaryCreditRowDeletingEvent) Is Nothing) Then
                RaiseEvent BalanceSummaryCreditRowDeleting((Me), (New BalanceSummaryCreditRowChangeEvent(CType(e.Row,BalanceSummaryCreditRow), e.Action)))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveBalanceSummaryCreditRow(ByVal row As BalanceSummaryCreditRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataDataSet = New DataDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "BalanceSummaryCreditDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class FlightDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSchF_Id As Global.System.Data.DataColumn
        
        Private columnOrigin As Global.System.Data.DataColumn
        
        Private columnDestination As Global.System.Data.DataColumn
        
        Private columnAirLine As Global.System.Data.DataColumn
        
        Private columnSchF_PNRNo As Global.System.Data.DataColumn
        
        Private columnSchF_FlightNo As Global.System.Data.DataColumn
        
        Private columnSchF_SeatNo As Global.System.Data.DataColumn
        
        Private columnSchF_Arrival As Global.System.Data.DataColumn
        
        Private columnSchF_Departure As Global.System.Data.DataColumn
        
        Private columnDOM As Global.System.Data.DataColumn
        
        Private columnPOM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FlightDetail"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchF_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchF_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OriginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrigin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DestinationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDestination
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AirLineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAirLine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchF_PNRNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchF_PNRNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchF_FlightNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchF_FlightNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchF_SeatNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchF_SeatNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchF_ArrivalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchF_Arrival
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchF_DepartureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchF_Departure
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As FlightDetailRow
            Get
                Return CType(Me.Rows(index),FlightDetailRow)
            End Get
        End Property
        
        Public Event FlightDetailRowChanging As FlightDetailRowChangeEventHandler
        
        Public Event FlightDetailRowChanged As FlightDetailRowChangeEventHandler
        
        Public Event FlightDetailRowDeleting As FlightDetailRowChangeEventHandler
        
        Public Event FlightDetailRowDeleted As FlightDetailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFlightDetailRow(ByVal row As FlightDetailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFlightDetailRow(ByVal SchF_Id As Integer, ByVal Origin As String, ByVal Destination As String, ByVal AirLine As String, ByVal SchF_PNRNo As String, ByVal SchF_FlightNo As String, ByVal SchF_SeatNo As String, ByVal SchF_Arrival As Date, ByVal SchF_Departure As Date, ByVal DOM As String, ByVal POM As String) As FlightDetailRow
            Dim rowFlightDetailRow As FlightDetailRow = CType(Me.NewRow,FlightDetailRow)
            rowFlightDetailRow.ItemArray = New Object() {SchF_Id, Origin, Destination, AirLine, SchF_PNRNo, SchF_FlightNo, SchF_SeatNo, SchF_Arrival, SchF_Departure, DOM, POM}
            Me.Rows.Add(rowFlightDetailRow)
            Return rowFlightDetailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FlightDetailDataTable = CType(MyBase.Clone,FlightDetailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FlightDetailDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSchF_Id = MyBase.Columns("SchF_Id")
            Me.columnOrigin = MyBase.Columns("Origin")
            Me.columnDestination = MyBase.Columns("Destination")
            Me.columnAirLine = MyBase.Columns("AirLine")
            Me.columnSchF_PNRNo = MyBase.Columns("SchF_PNRNo")
            Me.columnSchF_FlightNo = MyBase.Columns("SchF_FlightNo")
            Me.columnSchF_SeatNo = MyBase.Columns("SchF_SeatNo")
            Me.columnSchF_Arrival = MyBase.Columns("SchF_Arrival")
            Me.columnSchF_Departure = MyBase.Columns("SchF_Departure")
            Me.columnDOM = MyBase.Columns("DOM")
            Me.columnPOM = MyBase.Columns("POM")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSchF_Id = New Global.System.Data.DataColumn("SchF_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchF_Id)
            Me.columnOrigin = New Global.System.Data.DataColumn("Origin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrigin)
            Me.columnDestination = New Global.System.Data.DataColumn("Destination", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDestination)
            Me.columnAirLine = New Global.System.Data.DataColumn("AirLine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAirLine)
            Me.columnSchF_PNRNo = New Global.System.Data.DataColumn("SchF_PNRNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchF_PNRNo)
            Me.columnSchF_FlightNo = New Global.System.Data.DataColumn("SchF_FlightNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchF_FlightNo)
            Me.columnSchF_SeatNo = New Global.System.Data.DataColumn("SchF_SeatNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchF_SeatNo)
            Me.columnSchF_Arrival = New Global.System.Data.DataColumn("SchF_Arrival", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchF_Arrival)
            Me.columnSchF_Departure = New Global.System.Data.DataColumn("SchF_Departure", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSchF_Departure)
            Me.columnDOM = New Global.System.Data.DataColumn("DOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDOM)
            Me.columnPOM = New Global.System.Data.DataColumn("POM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOM)
            Me.columnOrigin.MaxLength = 127
            Me.columnDestination.MaxLength = 127
            Me.columnAirLine.MaxLength = 127
            Me.columnSchF_PNRNo.MaxLength = 127
            Me.columnSchF_FlightNo.MaxLength = 127
            Me.columnSchF_SeatNo.MaxLength = 50
            Me.columnDOM.MaxLength = 127
            Me.columnPOM.MaxLength = 127
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFlightDetailRow() As FlightDetailRow
            Return CType(Me.NewRow,FlightDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FlightDetailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FlightDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FlightDetailRowChangedEvent) Is Nothing) Then
                RaiseEvent FlightDetailRowChanged((Me), (New FlightDetailRowChangeEvent(CType(e.Row,FlightDetailRow), e.Action)))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FlightDetailRowChangingEvent) Is Nothing) Then
                RaiseEvent FlightDetailRowChanging((Me), (New FlightDetailRowChangeEvent(CType(e.Row,FlightDetailRow), e.Action)))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FlightDetailRowDeletedEvent) Is Nothing) Then
                RaiseEvent FlightDetailRowDeleted((Me), (New FlightDetailRowChangeEvent(CType(e.Row,FlightDetailRow), e.Action)))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FlightDetailRowDeletingEvent) Is Nothing) Then
                RaiseEvent FlightDetailRowDeleting((Me), (New FlightDetailRowChangeEvent(CType(e.Row,FlightDetailRow), e.Action)))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFlightDetailRow(ByVal row As FlightDetailRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataDataSet = New DataDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "FlightDetailDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class HotelDetailDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSchH_Id As Global.System.Data.DataColumn
        
        Private columnHotelName As Global.System.Data.DataColumn
        
        Private columnSchH_Address As Global.System.Data.DataColumn
        
        Private columnSchH_TelNo As Global.System.Data.DataColumn
        
        Private columnSchH_CommId As Global.System.Data.DataColumn
        
        Private columnSchH_CheckIn As Global.System.Data.DataColumn
        
        Private columnSchH_CheckOut As Global.System.Data.DataColumn
        
        Private columnSchH_Rate As Global.System.Data.DataColumn
        
        Private columnRoomType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "HotelDetail"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HotelNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHotelName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_Address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_TelNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_TelNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_CommIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_CommId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_CheckInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_CheckIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_CheckOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_CheckOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SchH_RateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchH_Rate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RoomTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRoomType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As HotelDetailRow
            Get
                Return CType(Me.Rows(index),HotelDetailRow)
            End Get
        End Property
        
        Public Event HotelDetailRowChanging As HotelDetailRowChangeEventHandler
        
        Public Event HotelDetailRowChanged As HotelDetailRowChangeEventHandler
        
        Public Event HotelDetailRowDeleting As HotelDetailRowChangeEventHandler
        
        Public Event HotelDetailRowDeleted As HotelDetailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddHotelDetailRow(ByVal row As HotelDetailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddHotelDetailRow(ByVal SchH_Id As Integer, ByVal HotelName As String, ByVal SchH_Address As String, ByVal SchH_TelNo As String, ByVal SchH_CommId As String, ByVal SchH_CheckIn As Date, ByVal SchH_CheckOut As Date, ByVal SchH_Rate As String, ByVal RoomType As String) As HotelDetailRow
            Dim rowHotelDetailRow As HotelDetailRow = CType(Me.NewRow,HotelDetailRow)
            rowHotelDetailRow.ItemArray = New Object() {SchH_Id, HotelName, SchH_Address, SchH_TelNo, SchH_CommId, SchH_CheckIn, SchH_CheckOut, SchH_Rate, RoomType}
            Me.Rows.Add(rowHotelDetailRow)
            Return rowHotelDetailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As HotelDetailDataTable = CType(MyBase.Clone,HotelDetailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New HotelDetailDataTable
        End Function
        
    End Class
    
End Class
