''' <summary>
''' Holds one row of a query result, with each property mapped to a column through a Storage field
''' so LINQ to SQL can fill the private fields directly. The setters replace a value only when it
''' differs and raise no notifications, so these objects carry data without any change tracking.
''' </summary>
Public Class SP_PO_List_StatusResult
	
	Private _PurchaseOrderNo As String
	
	Private _LabName As String
	
	Private _OrderQty As Global.System.Nullable(Of Integer)
	
	Private _poDate As Global.System.Nullable(Of Date)
	
	Private _FillQty As Integer
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PurchaseOrderNo", DbType:="VarChar(20)")>  _
	Public Property PurchaseOrderNo() As String
		Get
			Return Me._PurchaseOrderNo
		End Get
		Set
			' String.Equals accepts Nothing on either side and compares ordinally, so "ab" and
			' "AB" count as different values.
			If (String.Equals(Me._PurchaseOrderNo, value) = false) Then
				Me._PurchaseOrderNo = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabName", DbType:="VarChar(50)")>  _
	Public Property LabName() As String
		Get
			Return Me._LabName
		End Get
		Set
			If (String.Equals(Me._LabName, value) = false) Then
				Me._LabName = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderQty", DbType:="Int")>  _
	Public Property OrderQty() As Global.System.Nullable(Of Integer)
		Get
			Return Me._OrderQty
		End Get
		Set
			' Nullable Equals counts Nothing and Nothing as equal, so only a real change of value
			' or of nullness replaces the field.
			If (_OrderQty.Equals(value) = false) Then
				Me._OrderQty = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_poDate", DbType:="DateTime")>  _
	Public Property poDate() As Global.System.Nullable(Of Date)
		Get
			Return Me._poDate
		End Get
		Set
			If (_poDate.Equals(value) = false) Then
				Me._poDate = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' This is the only non-nullable column in the row, so a NULL from the query cannot be held in
	''' this Integer.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FillQty", DbType:="Int NOT NULL")>  _
	Public Property FillQty() As Integer
		Get
			Return Me._FillQty
		End Get
		Set
			If ((Me._FillQty = value)  _
						= false) Then
				Me._FillQty = value
			End If
		End Set
	End Property
End Class
