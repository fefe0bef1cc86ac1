Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions



<Table(Name:="dbo.RALVATEC_Supplier")>  _
Partial Public Class RALVATEC_Supplier
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _SupplierID As Integer
	
	Private _SupplierName As String
	
	Private _Address As String
	
	Private _State As String
	
	Private _City As String
	
	Private _Postcode As String
	
	Private _Telephone As String
	
	Private _Fax As String
	
	Private _Email As String
	
	Private _Website As String
	
	Private _ContactPerson As String
	
	Private _OtherBlends As EntitySet(Of OtherBlend)
	
	Private _RALVATEC_Blends As EntitySet(Of RALVATEC_Blend)
	
	Public Sub New()
		MyBase.New
		_OtherBlends = New EntitySet(Of OtherBlend)(AddressOf Me.attach_OtherBlends, AddressOf Me.detach_OtherBlends)
		_RALVATEC_Blends = New EntitySet(Of RALVATEC_Blend)(AddressOf Me.attach_RALVATEC_Blends, AddressOf Me.detach_RALVATEC_Blends)
	End Sub
	
	<Column(Storage:="_SupplierID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property RALVATECSupplierID() As Integer
		Get
			Return Me._SupplierID
		End Get
		Set
			If ((Me._SupplierID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SupplierID = value
				Me.SendPropertyChanged("RALVATECSupplierID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SupplierName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property SupplierName() As String
		Get
			Return Me._SupplierName
		End Get
		Set
			If (String.Equals(Me._SupplierName, value) = false) Then
				Me.SendPropertyChanging
				Me._SupplierName = value
				Me.SendPropertyChanged("SupplierName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Address", DbType:="VarChar(100)")>  _
	Public Property Address() As String
		Get
			Return Me._Address
		End Get
		Set
			If (String.Equals(Me._Address, value) = false) Then
				Me.SendPropertyChanging
				Me._Address = value
				Me.SendPropertyChanged("Address")
			End If
		End Set
	End Property
	
	<Column(Storage:="_State", DbType:="VarChar(50)")>  _
	Public Property State() As String
		Get
			Return Me._State
		End Get
		Set
			If (String.Equals(Me._State, value) = false) Then
				Me.SendPropertyChanging
				Me._State = value
				Me.SendPropertyChanged("State")
			End If
		End Set
	End Property
	
	<Column(Storage:="_City", DbType:="VarChar(100)")>  _
	Public Property City() As String
		Get
			Return Me._City
		End Get
		Set
			If (String.Equals(Me._City, value) = false) Then
				Me.SendPropertyChanging
				Me._City = value
				Me.SendPropertyChanged("City")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Postcode", DbType:="VarChar(20)")>  _
	Public Property Postcode() As String
		Get
			Return Me._Postcode
		End Get
		Set
			If (String.Equals(Me._Postcode, value) = false) Then
				Me.SendPropertyChanging
				Me._Postcode = value
				Me.SendPropertyChanged("Postcode")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Telephone", DbType:="VarChar(50)")>  _
	Public Property Telephone() As String
		Get
			Return Me._Telephone
		End Get
		Set
			If (String.Equals(Me._Telephone, value) = false) Then
				Me.SendPropertyChanging
				Me._Telephone = value
				Me.SendPropertyChanged("Telephone")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Fax", DbType:="VarChar(50)")>  _
	Public Property Fax() As String
		Get
			Return Me._Fax
		End Get
		Set
			If (String.Equals(Me._Fax, value) = false) Then
				Me.SendPropertyChanging
				Me._Fax = value
				Me.SendPropertyChanged("Fax")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Email", DbType:="VarChar(100)")>  _
	Public Property Email() As String
		Get
			Return Me._Email
		End Get
		Set
			If (String.Equals(Me._Email, value) = false) Then
				Me.SendPropertyChanging
				Me._Email = value
				Me.SendPropertyChanged("Email")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Website", DbType:="VarChar(150)")>  _
	Public Property Website() As String
		Get
			Return Me._Website
		End Get
		Set
			If (String.Equals(Me._Website, value) = false) Then
				Me.SendPropertyChanging
				Me._Website = value
				Me.SendPropertyChanged("Website")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ContactPerson", DbType:="VarChar(100)")>  _
	Public Property ContactPerson() As String
		Get
			Return Me._ContactPerson
		End Get
		Set
			If (String.Equals(Me._ContactPerson, value) = false) Then
				Me.SendPropertyChanging
				Me._ContactPerson = value
				Me.SendPropertyChanged("ContactPerson")
			End If
		End Set
	End Property
	
	<Association(Name:="RALVATEC_Supplier_OtherBlend", Storage:="_OtherBlends", ThisKey:="RALVATECSupplierID", OtherKey:="RALVATECSupplierID")>  _
	Public Property OtherBlends() As EntitySet(Of OtherBlend)
		Get
			Return Me._OtherBlends
		End Get
		Set
			Me._OtherBlends.Assign(value)
		End Set
	End Property
	
	<Association(Name:="RALVATEC_Supplier_RALVATEC_Blend", Storage:="_RALVATEC_Blends", ThisKey:="RALVATECSupplierID", OtherKey:="RALVATECSupplierID")>  _
	Public Property RALVATEC_Blends() As EntitySet(Of RALVATEC_Blend)
		Get
			Return Me._RALVATEC_Blends
		End Get
		Set
			Me._RALVATEC_Blends.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_OtherBlends(ByVal entity As OtherBlend)
		Me.SendPropertyChanging
		entity.RALVATEC_Supplier = Me
	End Sub
	
	Private Sub detach_OtherBlends(ByVal entity As OtherBlend)
		Me.SendPropertyChanging
		entity.RALVATEC_Supplier = Nothing
	End Sub
	
	Private Sub attach_RALVATEC_Blends(ByVal entity As RALVATEC_Blend)
		Me.SendPropertyChanging
		entity.RALVATEC_Supplier = Me
	End Sub
	
	Private Sub detach_RALVATEC_Blends(ByVal entity As RALVATEC_Blend)
		Me.SendPropertyChanging
		entity.RALVATEC_Supplier = Nothing
	End Sub
End Class

<Table(Name:="dbo.Ref_Generic_Lookup")>  _
Partial Public Class Ref_Generic_Lookup
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _LookupID As Integer
	
	Private _EnterpriseID As Integer
	
	Private _CropID As Integer
	
	Private _AnalyteID As Integer
	
	Private _Desired As System.Nullable(Of Decimal)
	
	Private _Low As System.Nullable(Of Decimal)
	
	Private _High As System.Nullable(Of Decimal)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_LookupID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property Generic_LookupID() As Integer
		Get
			Return Me._LookupID
		End Get
		Set
			If ((Me._LookupID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LookupID = value
				Me.SendPropertyChanged("Generic_LookupID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_EnterpriseID", DbType:="Int NOT NULL")>  _
	Public Property EnterpriseID() As Integer
		Get
			Return Me._EnterpriseID
		End Get
		Set
			If ((Me._EnterpriseID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._EnterpriseID = value
				Me.SendPropertyChanged("EnterpriseID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CropID", DbType:="Int NOT NULL")>  _
	Public Property CropID() As Integer
		Get
			Return Me._CropID
		End Get
		Set
			If ((Me._CropID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CropID = value
				Me.SendPropertyChanged("CropID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_AnalyteID", DbType:="Int NOT NULL")>  _
	Public Property AnalyteID() As Integer
		Get
			Return Me._AnalyteID
		End Get
		Set
			If ((Me._AnalyteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AnalyteID = value
				Me.SendPropertyChanged("AnalyteID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Desired", DbType:="Decimal(18,2)")>  _
	Public Property Desired() As System.Nullable(Of Decimal)
		Get
			Return Me._Desired
		End Get
		Set
			If (Me._Desired.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Desired = value
				Me.SendPropertyChanged("Desired")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Low", DbType:="Decimal(18,2)")>  _
	Public Property Low() As System.Nullable(Of Decimal)
		Get
			Return Me._Low
		End Get
		Set
			If (Me._Low.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Low = value
				Me.SendPropertyChanged("Low")
			End If
		End Set
	End Property
	
	<Column(Storage:="_High", DbType:="Decimal(18,2)")>  _
	Public Property High() As System.Nullable(Of Decimal)
		Get
			Return Me._High
		End Get
		Set
			If (Me._High.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._High = value
				Me.SendPropertyChanged("High")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Table(Name:="dbo.Ref_Climate")>  _
Partial Public Class Ref_Climate
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ClimateID As Integer
	
	Private _ClimateDescription As String
	
	Private _Factor As Decimal
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_ClimateID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property ClimateID() As Integer
		Get
			Return Me._ClimateID
		End Get
		Set
			If ((Me._ClimateID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ClimateID = value
				Me.SendPropertyChanged("ClimateID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ClimateDescription", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Description() As String
		Get
			Return Me._ClimateDescription
		End Get
		Set
			If (String.Equals(Me._ClimateDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._ClimateDescription = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Factor", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property Factor() As Decimal
		Get
			Return Me._Factor
		End Get
		Set
			If ((Me._Factor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Factor = value
				Me.SendPropertyChanged("Factor")
			End If
		End Set
	End Property
	
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			If (System.Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Table(Name:="dbo.Ref_Cotton_GreenManure_Factor")>  _
Partial Public Class Ref_Cotton_GreenManure_Factor
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Cotton_GreenManure_FactorID As Integer
	
	Private _Description As String
	
	Private _Factor As Decimal
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_Cotton_GreenManure_FactorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Cotton_GreenManure_FactorID() As Integer
		Get
			Return Me._Cotton_GreenManure_FactorID
		End Get
		Set
			If ((Me._Cotton_GreenManure_FactorID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Cotton_GreenManure_FactorID = value
				Me.SendPropertyChanged("Cotton_GreenManure_FactorID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Factor", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property Factor() As Decimal
		Get
			Return Me._Factor
		End Get
		Set
			If ((Me._Factor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Factor = value
				Me.SendPropertyChanged("Factor")
			End If
		End Set
	End Property
	
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			If (System.Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
