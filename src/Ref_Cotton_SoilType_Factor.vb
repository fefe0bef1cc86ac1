' Maps one row of dbo.Ref_Cotton_SoilType_Factor to an object for LINQ to SQL, pairing each column
' with a private storage field and a notifying property. Each setter ignores an unchanged value.
' Otherwise it raises PropertyChanging with one shared arguments object, stores the value, and
' raises PropertyChanged with the property name, in that order, so change tracking can record the
' original row first.
Imports System
Imports System.Linq.Expressions
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Common



<Table(Name:="dbo.Ref_Cotton_SoilType_Factor")>  _
Partial Public Class Ref_Cotton_SoilType_Factor
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _Cotton_SoilType_FactorID As Integer
	
	Private _Description As String
	
	Private _Factor As Decimal
	
	Private _MineralisationPct As Decimal
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	''' <summary>
	''' Fields keep their defaults, so Description and UpdateVer are Nothing and both decimals are
	''' zero until assigned.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_Cotton_SoilType_FactorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Cotton_SoilType_FactorID() As Integer
		Get
			Return Me._Cotton_SoilType_FactorID
		End Get
		Set(ByVal value As Integer)
			If ((Me._Cotton_SoilType_FactorID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Cotton_SoilType_FactorID = value
				Me.SendPropertyChanged("Cotton_SoilType_FactorID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' CanBeNull false tells LINQ to SQL the column never holds null, yet the field starts as
	''' Nothing, so a new row needs a Description before the database will accept the insert.
	''' </summary>
	<Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set(ByVal value As String)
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
		Set(ByVal value As Decimal)
			' Decimal equality compares values, so setting 1.50 over a stored 1.5 raises no
			' events; the column keeps two decimal places.
			If ((Me._Factor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Factor = value
				Me.SendPropertyChanged("Factor")
			End If
		End Set
	End Property
	
	<Column(Storage:="_MineralisationPct", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property MineralisationPct() As Decimal
		Get
			Return Me._MineralisationPct
		End Get
		Set(ByVal value As Decimal)
			If ((Me._MineralisationPct = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._MineralisationPct = value
				Me.SendPropertyChanged("MineralisationPct")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck Never leaves this column out of the optimistic concurrency comparison, and
	''' because it is not marked IsVersion, LINQ to SQL does not refresh it after a save.
	''' </summary>
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set(ByVal value As System.Data.Linq.Binary)
			' Object.Equals is true when both are Nothing and false when only one is; otherwise it
			' defers to Binary's own Equals, which compares the byte contents.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' The arguments carry no property name, so a listener learns which property changed only from
	''' the PropertyChanged raised after the write.
	''' </summary>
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
