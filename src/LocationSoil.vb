' Maps a row of the dbo.LocationSoil table to a LINQ to SQL entity that holds soil values for one
' location, along with audit columns and a row version. Each column setter compares the new value
' with the stored one. Only when they differ does it raise PropertyChanging, write the field and
' raise PropertyChanged, so a listener sees the change before and after it happens. The
' constructor wires up two EntitySets of child rows and an EntityRef to the parent Location. The
' attach and detach callbacks and the Location setter keep both sides of each link, and the
' LocationID foreign key, in step.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.LocationSoil")> _
Public Class LocationSoil
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance with an empty property name is reused for every PropertyChanging
	''' event, so listeners learn only that something is about to change, not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs([String].Empty)
	
	Private _LocationSoilID As Integer
	
	Private _LocationID As Integer
	
	Private _SoilName As String
	
	Private _DefaultBulkDensity1 As Decimal
	
	Private _DefaultBulkDensity2 As Decimal
	
	Private _DefaultBulkDensity3 As Decimal
	
	Private _DefaultBulkDensity4 As Decimal
	
	Private _SoilCNRatio As Decimal
	
	Private _AnnualNMineralisation As Decimal
	
	Private _StartingOrganicC As Decimal
	
	Private _StartingOrganicN As Decimal
	
	Private _CreatedUserID As Integer
	
	Private _CreatedDateTime As Date
	
	Private _ModifiedUserID As Integer
	
	Private _ModifiedDateTime As Date
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	''' <summary>
	''' Child rows whose LocationSoilID matches this row's key, as declared on the LabTestPreloggeds
	''' association.
	''' </summary>
	Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)
	
	Private _RecommendationSoilMates As EntitySet(Of RecommendationSoilMate)
	
	''' <summary>
	''' Parent reference behind the Location property; the LocationID setter checks whether it has
	''' been loaded or assigned.
	''' </summary>
	Private _Location As EntityRef(Of Location)
	
	Public Sub New()
		MyBase.New
		' Passing the attach and detach callbacks means that adding an item to, or removing it
		' from, either set immediately updates that item's LocationSoil reference.
		Me._LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
		Me._RecommendationSoilMates = New EntitySet(Of RecommendationSoilMate)(AddressOf Me.attach_RecommendationSoilMates, AddressOf Me.detach_RecommendationSoilMates)
		Me._Location = New EntityRef(Of Location)
	End Sub
	
	''' <summary>
	''' Primary key, and the value both child associations match against their own LocationSoilID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationSoilID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property LocationSoilID() As Integer
		Get
			Return Me._LocationSoilID
		End Get
		Set
			' Assigning an equal value is a no-op that raises no events, so redundant assignments
			' are not reported as edits.
			If ((Me._LocationSoilID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LocationSoilID = value
				Me.SendPropertyChanged("LocationSoilID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="Int NOT NULL")>  _
	Public Property LocationID() As Integer
		Get
			Return Me._LocationID
		End Get
		Set
			If ((Me._LocationID = value)  _
						= false) Then
				' Once the Location reference has been loaded or assigned, the key can only change
				' through the Location property. Changing it here would leave the reference and
				' the key disagreeing, so the setter throws instead.
				If Me._Location.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LocationID = value
				Me.SendPropertyChanged("LocationID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The shared String.Equals accepts Nothing on either side, so setting Nothing over Nothing
	''' raises nothing. The class itself does not enforce the column's 50 character limit or its NOT
	''' NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SoilName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property SoilName() As String
		Get
			Return Me._SoilName
		End Get
		Set
			If (String.Equals(Me._SoilName, value) = false) Then
				Me.SendPropertyChanging
				Me._SoilName = value
				Me.SendPropertyChanged("SoilName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The four bulk density properties and the decimal properties after them all follow the same
	''' compare, notify, write and notify pattern.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultBulkDensity1", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property DefaultBulkDensity1() As Decimal
		Get
			Return Me._DefaultBulkDensity1
		End Get
		Set
			If ((Me._DefaultBulkDensity1 = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DefaultBulkDensity1 = value
				Me.SendPropertyChanged("DefaultBulkDensity1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultBulkDensity2", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property DefaultBulkDensity2() As Decimal
		Get
			Return Me._DefaultBulkDensity2
		End Get
		Set
			If ((Me._DefaultBulkDensity2 = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DefaultBulkDensity2 = value
				Me.SendPropertyChanged("DefaultBulkDensity2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultBulkDensity3", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property DefaultBulkDensity3() As Decimal
		Get
			Return Me._DefaultBulkDensity3
		End Get
		Set
			If ((Me._DefaultBulkDensity3 = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DefaultBulkDensity3 = value
				Me.SendPropertyChanged("DefaultBulkDensity3")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultBulkDensity4", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property DefaultBulkDensity4() As Decimal
		Get
			Return Me._DefaultBulkDensity4
		End Get
		Set
			If ((Me._DefaultBulkDensity4 = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DefaultBulkDensity4 = value
				Me.SendPropertyChanged("DefaultBulkDensity4")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SoilCNRatio", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property SoilCNRatio() As Decimal
		Get
			Return Me._SoilCNRatio
		End Get
		Set
			If ((Me._SoilCNRatio = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SoilCNRatio = value
				Me.SendPropertyChanged("SoilCNRatio")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnnualNMineralisation", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property AnnualNMineralisation() As Decimal
		Get
			Return Me._AnnualNMineralisation
		End Get
		Set
			If ((Me._AnnualNMineralisation = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AnnualNMineralisation = value
				Me.SendPropertyChanged("AnnualNMineralisation")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartingOrganicC", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property StartingOrganicC() As Decimal
		Get
			Return Me._StartingOrganicC
		End Get
		Set
			If ((Me._StartingOrganicC = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._StartingOrganicC = value
				Me.SendPropertyChanged("StartingOrganicC")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartingOrganicN", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property StartingOrganicN() As Decimal
		Get
			Return Me._StartingOrganicN
		End Get
		Set
			If ((Me._StartingOrganicN = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._StartingOrganicN = value
				Me.SendPropertyChanged("StartingOrganicN")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedUserID", DbType:="Int NOT NULL")>  _
	Public Property CreatedUserID() As Integer
		Get
			Return Me._CreatedUserID
		End Get
		Set
			If ((Me._CreatedUserID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreatedUserID = value
				Me.SendPropertyChanged("CreatedUserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedDateTime", DbType:="DateTime NOT NULL")>  _
	Public Property CreatedDateTime() As Date
		Get
			Return Me._CreatedDateTime
		End Get
		Set
			If ((Me._CreatedDateTime = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreatedDateTime = value
				Me.SendPropertyChanged("CreatedDateTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedUserID", DbType:="Int NOT NULL")>  _
	Public Property ModifiedUserID() As Integer
		Get
			Return Me._ModifiedUserID
		End Get
		Set
			If ((Me._ModifiedUserID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedUserID = value
				Me.SendPropertyChanged("ModifiedUserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDateTime", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedDateTime() As Date
		Get
			Return Me._ModifiedDateTime
		End Get
		Set
			If ((Me._ModifiedDateTime = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedDateTime = value
				Me.SendPropertyChanged("ModifiedDateTime")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never leaves this column out of the values LINQ to SQL compares when it checks
	''' for conflicting updates. Object.Equals handles Nothing before falling through to Binary's
	''' own equality.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LocationSoil_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="LocationSoilID", OtherKey:="LocationSoilID")>  _
	Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
		Get
			Return Me._LabTestPreloggeds
		End Get
		Set
			' Assign replaces the contents but keeps the same EntitySet object, so the attach and
			' detach callbacks set in the constructor still run for the new items.
			Me._LabTestPreloggeds.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LocationSoil_RecommendationSoilMate", Storage:="_RecommendationSoilMates", ThisKey:="LocationSoilID", OtherKey:="LocationSoilID")>  _
	Public Property RecommendationSoilMates() As EntitySet(Of RecommendationSoilMate)
		Get
			Return Me._RecommendationSoilMates
		End Get
		Set
			Me._RecommendationSoilMates.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Assigning a Location moves this row between parents' LocationSoils collections and copies
	''' the parent's key into LocationID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_LocationSoil", Storage:="_Location", ThisKey:="LocationID", OtherKey:="LocationID", IsForeignKey:=true)>  _
	Public Property Location() As Location
		Get
			Return Me._Location.Entity
		End Get
		Set
			Dim previousValue As Location = Me._Location.Entity
			' The setter also proceeds when the value is unchanged but nothing has been loaded or
			' assigned yet, so a first assignment of Nothing still marks the reference as
			' assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Location.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' The reference is cleared before removing this row from the old parent. If
					' that removal re-enters this setter with Nothing, previousValue is then
					' Nothing and the reference counts as assigned, so the guard above stops the
					' recursion.
					Me._Location.Entity = Nothing
					previousValue.LocationSoils.Remove(Me)
				End If
				Me._Location.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.LocationSoils.Add(Me)
					' The field is written directly rather than through the LocationID setter,
					' which would throw now that the reference is assigned. For example, assigning
					' a Location whose LocationID is 7 sets _LocationID to 7.
					Me._LocationID = value.LocationID
				Else
					' Detaching from any parent resets the key to the Integer default, 0.
					Me._LocationID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Location")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Overridable, so a subclass can change how or whether the notice is sent. It is raised only
	''' when at least one handler is attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike PropertyChanging, each call builds fresh arguments carrying the specific property
	''' name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Called by the LabTestPreloggeds set when an item is added. It announces a pending change on
	''' this row, then points the child back at this row so the child's reference matches the
	''' collection it now belongs to.
	''' </summary>
	Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
		Me.SendPropertyChanging
		entity.LocationSoil = Me
	End Sub
	
	''' <summary>
	''' Called when an item leaves the set; it clears the child's back reference so the child no
	''' longer points at this row.
	''' </summary>
	Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
		Me.SendPropertyChanging
		entity.LocationSoil = Nothing
	End Sub
	
	''' <summary>
	''' Same pairing as for lab tests, but for RecommendationSoilMates, keeping each added item's
	''' LocationSoil equal to this row.
	''' </summary>
	Private Sub attach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
		Me.SendPropertyChanging
		entity.LocationSoil = Me
	End Sub
	
	''' <summary>
	''' Clears the removed item's LocationSoil so it stops referring to a row whose collection no
	''' longer holds it.
	''' </summary>
	Private Sub detach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
		Me.SendPropertyChanging
		entity.LocationSoil = Nothing
	End Sub
End Class
