' Maps one row of dbo.RecommendationBlendGeneric to an object for LINQ to SQL. Each column has a
' private field, and a public property whose Column attribute names that field as its storage.
' Every setter follows the same path: it returns early if the new value equals the stored one,
' otherwise raises PropertyChanging, writes the field, then raises PropertyChanged with the
' property's name. The two Send methods are the only places either event is raised. Raising the
' changing event before the write lets a change tracker such as a DataContext record the original
' row before it is altered.
Imports System
Imports System.Linq.Expressions
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Common



<Table(Name:="dbo.RecommendationBlendGeneric")>  _
Partial Public Class RecommendationBlendGeneric
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

	''' <summary>
	''' Built once and shared by every instance and every setter, so changing notifications allocate
	''' nothing and never name a particular property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _RecommendationBlendGenericID As Integer
	
	Private _RecommendationID As Integer
	
	''' <summary>
	''' Nullable fields match the columns declared without NOT NULL and start as Nothing, while the
	''' plain Integer and Decimal fields start at zero.
	''' </summary>
	Private _RALVATECBlendID As System.Nullable(Of Integer)
	
	Private _BaseFertiliser As String
	
	Private _ApplicationRate As Decimal
	
	Private _Cost As System.Nullable(Of Decimal)
	
	Private _ApplicationCommentID As System.Nullable(Of Integer)
	
	Private _TimingCommentID As System.Nullable(Of Integer)
	
	Private _RALVATECApplicationTypeID As System.Nullable(Of Integer)
	
	Private _ElementBase As System.Nullable(Of Decimal)
	
	Private _PctFactor As System.Nullable(Of Decimal)
	
	''' <summary>
	''' Leaves every field at its default, so a new object has key zero and ApplicationRate zero
	''' until values are assigned or the database supplies the identity.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' The database generates this identity; with AutoSync OnInsert, LINQ to SQL copies the new key
	''' back into the storage field after an insert, without going through this setter.
	''' </summary>
	<Column(Storage:="_RecommendationBlendGenericID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property RecommendationBlendGenericID() As Integer
		Get
			Return Me._RecommendationBlendGenericID
		End Get
		Set(ByVal value As Integer)
			If ((Me._RecommendationBlendGenericID = value)  _
						= false) Then
				' Changing is raised before the assignment so a listener can still read the old
				' value; swapping the order would leave only the new value to snapshot.
				Me.SendPropertyChanging
				Me._RecommendationBlendGenericID = value
				Me.SendPropertyChanged("RecommendationBlendGenericID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_RecommendationID", DbType:="Int NOT NULL")>  _
	Public Property RecommendationID() As Integer
		Get
			Return Me._RecommendationID
		End Get
		Set(ByVal value As Integer)
			If ((Me._RecommendationID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._RecommendationID = value
				Me.SendPropertyChanged("RecommendationID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_RALVATECBlendID", DbType:="Int")>  _
	Public Property RALVATECBlendID() As System.Nullable(Of Integer)
		Get
			Return Me._RALVATECBlendID
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			' Nullable Equals treats two Nothing values as equal and Nothing against any number as
			' different, so assigning Nothing twice raises no events while going from 5 to Nothing
			' raises both.
			If (Me._RALVATECBlendID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALVATECBlendID = value
				Me.SendPropertyChanged("RALVATECBlendID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_BaseFertiliser", DbType:="VarChar(150)")>  _
	Public Property BaseFertiliser() As String
		Get
			Return Me._BaseFertiliser
		End Get
		Set(ByVal value As String)
			' The shared String.Equals accepts Nothing on either side and compares ordinally, so
			' Nothing and an empty string count as different and trigger notifications.
			If (String.Equals(Me._BaseFertiliser, value) = false) Then
				Me.SendPropertyChanging
				Me._BaseFertiliser = value
				Me.SendPropertyChanged("BaseFertiliser")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Decimal(18,2) keeps two decimal places, so a rate such as 12.345 is not stored exactly; the
	''' equality test below also treats 12.5 and 12.50 as the same value and raises nothing.
	''' </summary>
	<Column(Storage:="_ApplicationRate", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property ApplicationRate() As Decimal
		Get
			Return Me._ApplicationRate
		End Get
		Set(ByVal value As Decimal)
			If ((Me._ApplicationRate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ApplicationRate = value
				Me.SendPropertyChanged("ApplicationRate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Cost", DbType:="Decimal(18,2)")>  _
	Public Property Cost() As System.Nullable(Of Decimal)
		Get
			Return Me._Cost
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			If (Me._Cost.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Cost = value
				Me.SendPropertyChanged("Cost")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ApplicationCommentID", DbType:="Int")>  _
	Public Property ApplicationCommentID() As System.Nullable(Of Integer)
		Get
			Return Me._ApplicationCommentID
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._ApplicationCommentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ApplicationCommentID = value
				Me.SendPropertyChanged("ApplicationCommentID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_TimingCommentID", DbType:="Int")>  _
	Public Property TimingCommentID() As System.Nullable(Of Integer)
		Get
			Return Me._TimingCommentID
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._TimingCommentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._TimingCommentID = value
				Me.SendPropertyChanged("TimingCommentID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_RALVATECApplicationTypeID", DbType:="Int")>  _
	Public Property RALVATECApplicationTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._RALVATECApplicationTypeID
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._RALVATECApplicationTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALVATECApplicationTypeID = value
				Me.SendPropertyChanged("RALVATECApplicationTypeID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ElementBase", DbType:="Decimal(18,2)")>  _
	Public Property ElementBase() As System.Nullable(Of Decimal)
		Get
			Return Me._ElementBase
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			If (Me._ElementBase.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ElementBase = value
				Me.SendPropertyChanged("ElementBase")
			End If
		End Set
	End Property
	
	<Column(Storage:="_PctFactor", DbType:="Decimal(18,2)")>  _
	Public Property PctFactor() As System.Nullable(Of Decimal)
		Get
			Return Me._PctFactor
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			If (Me._PctFactor.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PctFactor = value
				Me.SendPropertyChanged("PctFactor")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Reads the event's hidden backing field so the shared arguments are passed only when a
	''' handler is attached; overriding this changes notification for every property at once.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing event, each call builds new arguments carrying the name passed by the
	''' setter, which must match the property name for listeners to refresh the right value.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
