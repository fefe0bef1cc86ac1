' Maps one row of dbo.Cot_DayDegree as a LINQ to SQL entity holding a paddock's day-degree value,
' an optional sample date and an optional in-crop N figure. Every setter raises PropertyChanging
' before writing and PropertyChanged after, and only when the value differs. PaddockID and the
' Paddock association share state: direct key changes are refused once the association is loaded
' or assigned, and assigning a Paddock moves this row between paddocks' Cot_DayDegrees collections
' and copies the key.
Imports System
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Cot_DayDegree")> _
Public Class Cot_DayDegree
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	#Region "inner member"
	Private _CotNDayDegreeID As Integer
	
	Private _PaddockID As Integer
	
	Private _SampleDate As Nullable(Of Date)
	
	Private _DayDegree As Decimal
	
	Private _ModifiedDate As Date
	
	Private _InCropN As Nullable(Of Decimal)
	
	Private _Paddock As EntityRef(Of Paddock)
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._Paddock = New EntityRef(Of Paddock)
	End Sub
	
	
	''' <summary>
	''' The database generates this identity key, and AutoSync.OnInsert reads it back into the
	''' entity after an insert, so it stays 0 on a new, unsaved object.
	''' </summary>
	<Column(Storage:="_CotNDayDegreeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property CotNDayDegreeID() As Integer
		Get
			Return Me._CotNDayDegreeID
		End Get
		Set
			If ((Me._CotNDayDegreeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CotNDayDegreeID = value
				Me.SendPropertyChanged("CotNDayDegreeID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_PaddockID", DbType:="Int NOT NULL")>  _
	Public Property PaddockID() As Integer
		Get
			Return Me._PaddockID
		End Get
		Set
			If ((Me._PaddockID = value)  _
						= false) Then
				' A different PaddockID throws once Paddock is loaded or assigned, so the key and
				' the association cannot disagree.
				If Me._Paddock.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._PaddockID = value
				Me.SendPropertyChanged("PaddockID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SampleDate", DbType:="DateTime NULL")>  _
	Public Property SampleDate() As Nullable(Of Date)
		Get
			Return Me._SampleDate
		End Get
		Set
			' Nullable Equals treats two empty values as equal, so assigning Nothing over Nothing
			' raises no events, while Nothing over a date does.
			If (Me._SampleDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._SampleDate = value
				Me.SendPropertyChanged("SampleDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_DayDegree", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property DayDegree() As Decimal
		Get
			Return Me._DayDegree
		End Get
		Set
			' Decimal equality ignores trailing zeros, so replacing 12.5 with 12.50 counts as no
			' change and raises nothing.
			If ((Me._DayDegree = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DayDegree = value
				Me.SendPropertyChanged("DayDegree")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ModifiedDate", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedDate() As Date
		Get
			Return Me._ModifiedDate
		End Get
		Set
			If ((Me._ModifiedDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedDate = value
				Me.SendPropertyChanged("ModifiedDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_InCropN", DbType:="decimal(18,2) NULL")>  _
	Public Property InCropN() As Nullable(Of Decimal)
		Get
			Return Me._InCropN
		End Get
		Set
			' This uses the same nullable comparison as SampleDate, so clearing an already empty
			' value is a no-op.
			If (Me._InCropN.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._InCropN = value
				Me.SendPropertyChanged("InCropN")
			End If
		End Set
	End Property
	
	<Association(Name:="Paddock_Cot_DayDegree", Storage:="_Paddock", ThisKey:="PaddockID", OtherKey:="PaddockID", IsForeignKey:=true)>  _
	Public Property Paddock() As Paddock
		Get
			Return Me._Paddock.Entity
		End Get
		Set
			Dim previousValue As Paddock = Me._Paddock.Entity
			' This also runs when the reference was never loaded or assigned, even if
			' previousValue and value are both Nothing.
			If (((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Paddock.HasLoadedOrAssignedValue = false)) _
						= true) Then
				Me.SendPropertyChanging
				' The old paddock's reference is cleared before this row leaves that paddock's
				' collection; the new paddock then gets the row, and the row takes its PaddockID.
				If (Not (previousValue) Is Nothing) Then
					Me._Paddock.Entity = Nothing
					previousValue.Cot_DayDegrees.Remove(Me)
				End If
				Me._Paddock.Entity = value
				If (value Is Nothing) Then
					' Nothing on an Integer gives 0, so detaching the paddock leaves PaddockID at
					' 0.
					Me._PaddockID = Nothing
				Else
					value.Cot_DayDegrees.Add(Me)
					Me._PaddockID = value.PaddockID
				End If
				Me.SendPropertyChanged("Paddock")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			' The shared empty arguments mean listeners learn only that some property is about to
			' change.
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
