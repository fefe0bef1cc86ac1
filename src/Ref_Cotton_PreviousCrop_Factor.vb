' Maps one row of dbo.Ref_Cotton_PreviousCrop_Factor for LINQ to SQL: a description, a two-place
' factor and efficiency, a production-type number and two optional three-place values. LINQ to SQL
' loads rows straight into the storage fields named in the Column attributes, skipping the
' setters. Each setter drops an unchanged value. Otherwise it raises PropertyChanging, stores the
' value, then raises PropertyChanged with the property's name.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Ref_Cotton_PreviousCrop_Factor")> _
Public Class Ref_Cotton_PreviousCrop_Factor
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' This is shared across all instances, so a PropertyChanging handler cannot tell which
	''' property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Cotton_PreviousCrop_FactorID As Integer
	
	Private _Description As String
	
	Private _Factor As Decimal
	
	Private _Cotton_ProductionTypeID As Integer
	
	Private _Efficiency As Decimal
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _avalue As System.Nullable(Of Decimal)

	Private _bvalue As System.Nullable(Of Decimal)

	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' LINQ to SQL needs this parameterless constructor to create an object for each row it reads.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_Cotton_PreviousCrop_FactorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Cotton_PreviousCrop_FactorID() As Integer
		Get
			Return Me._Cotton_PreviousCrop_FactorID
		End Get
		Set
			If ((Me._Cotton_PreviousCrop_FactorID = value)  _
						= false) Then
				' This must run before the assignment so that change tracking can still see the
				' original value.
				Me.SendPropertyChanging
				Me._Cotton_PreviousCrop_FactorID = value
				Me.SendPropertyChanged("Cotton_PreviousCrop_FactorID")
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
	
	''' <summary>
	''' This is stored as a plain integer. No Association attribute links it to
	''' Ref_Cotton_ProductionType, so no related object is loaded with this row.
	''' </summary>
	<Column(Storage:="_Cotton_ProductionTypeID", DbType:="Int NOT NULL")>  _
	Public Property Cotton_ProductionTypeID() As Integer
		Get
			Return Me._Cotton_ProductionTypeID
		End Get
		Set
			If ((Me._Cotton_ProductionTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Cotton_ProductionTypeID = value
				Me.SendPropertyChanged("Cotton_ProductionTypeID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Efficiency", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property Efficiency() As Decimal
		Get
			Return Me._Efficiency
		End Get
		Set
			' The setter does no rounding or range check, so a value with more than two decimal
			' places, such as 0.125, is held here as is.
			If ((Me._Efficiency = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Efficiency = value
				Me.SendPropertyChanged("Efficiency")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never leaves this column out of the original-value comparison that LINQ to SQL
	''' makes when submitting an update.
	''' </summary>
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' Object.Equals tolerates Nothing on either side before comparing the two Binary
			' values.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The DbType has no NOT NULL, so Nothing maps to a database null.
	''' </summary>
	<Column(Storage:="_avalue", DbType:="Decimal(18,3)")>  _
	Public Property avalue() As System.Nullable(Of Decimal)
		Get
			Return Me._avalue
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal and Nothing against 1.500 as
			' different, so only a real change raises events.
			If (Me._avalue.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._avalue = value
				Me.SendPropertyChanged("avalue")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bvalue", DbType:="Decimal(18,3)")>  _
	Public Property bvalue() As System.Nullable(Of Decimal)
		Get
			Return Me._bvalue
		End Get
		Set
			If (Me._bvalue.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._bvalue = value
				Me.SendPropertyChanged("bvalue")
			End If
		End Set
	End Property
	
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
