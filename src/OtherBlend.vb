' Maps one row of the dbo.OtherBlend table to an object that LINQ to SQL can load, track and write
' back. Each column setter compares the new value with the stored one, and only when they differ
' does it raise PropertyChanging, write the field, then raise PropertyChanged, so the change
' tracker hears of each edit before it happens. Three child collections are EntitySets whose
' attach and detach callbacks set each child's OtherBlend back-reference. Two parent references
' are EntityRefs whose setters keep the foreign-key fields in step with the referenced entity, and
' once a reference is loaded or assigned, the matching ID setter refuses changes.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.OtherBlend")> _
Public Class OtherBlend
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared by all instances and all setters, so a PropertyChanging notification never names the
	''' property; listeners cannot tell from it which column is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _OtherBlendID As Integer
	
	Private _OtherBlendName As String
	
	Private _FinenessPercent As Nullable(Of Double)
	
	Private _NeutralisingValue As Nullable(Of Double)
	
	Private _RALVATECApplicationTypeID As Integer
	
	Private _UniqueRefLocal As System.Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _UpdateVer As Global.System.Data.Linq.Binary
	
	Private _IsTestType As Boolean
	
	Private _SupplierID As Nullable(Of Integer)
	
	Private _Cost As Nullable(Of Decimal)
	
	Private _CostUnit As String
	
	''' <summary>
	''' The three EntitySets and two EntityRefs are created once in the constructor and never
	''' replaced; the setters below change only their contents.
	''' </summary>
	Private _OtherBlendNutrients As EntitySet(Of OtherBlendNutrient)
	
	Private _RecommendationBlends As EntitySet(Of RecommendationBlend)
	
	Private _RecommendationBlendActuals As EntitySet(Of RecommendationBlendActual)
	
	Private _RALVATEC_ApplicationType As EntityRef(Of RALVATEC_ApplicationType)
	
	Private _RALVATEC_Supplier As EntityRef(Of RALVATEC_Supplier)
	
	Public Sub New()
		MyBase.New
		' The callbacks passed here run when an item is added to or removed from the set, which is
		' how adding a child to OtherBlendNutrients also points that child back at this blend.
		Me._OtherBlendNutrients = New EntitySet(Of OtherBlendNutrient)(AddressOf Me.attach_OtherBlendNutrients, AddressOf Me.detach_OtherBlendNutrients)
		Me._RecommendationBlends = New EntitySet(Of RecommendationBlend)(AddressOf Me.attach_RecommendationBlends, AddressOf Me.detach_RecommendationBlends)
		Me._RecommendationBlendActuals = New EntitySet(Of RecommendationBlendActual)(AddressOf Me.attach_RecommendationBlendActuals, AddressOf Me.detach_RecommendationBlendActuals)
		Me._RALVATEC_ApplicationType = New EntityRef(Of RALVATEC_ApplicationType)
		Me._RALVATEC_Supplier = New EntityRef(Of RALVATEC_Supplier)
	End Sub
	
	''' <summary>
	''' An identity column filled by the database; AutoSync OnInsert reads the generated value back
	''' after insert, so a new, unsaved instance holds 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OtherBlendID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property OtherBlendID() As Integer
		Get
			Return Me._OtherBlendID
		End Get
		Set
			' The equality test makes assigning the current value again silent, so no change is
			' recorded for it.
			If ((Me._OtherBlendID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._OtherBlendID = value
				Me.SendPropertyChanged("OtherBlendID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OtherBlendName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property OtherBlendName() As String
		Get
			Return Me._OtherBlendName
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side and compares ordinally with
			' case, so changing "Lime" to "lime" counts as a change.
			If (String.Equals(Me._OtherBlendName, value) = false) Then
				Me.SendPropertyChanging
				Me._OtherBlendName = value
				Me.SendPropertyChanged("OtherBlendName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FinenessPercent", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property FinenessPercent() As Nullable(Of Double)
		Get
			Return Me._FinenessPercent
		End Get
		Set
			' Nullable Equals treats two empty values as equal, so setting Nothing over Nothing
			' raises no events, while setting 0.0 over Nothing does.
			If (Me._FinenessPercent.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._FinenessPercent = value
				Me.SendPropertyChanged("FinenessPercent")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NeutralisingValue", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property NeutralisingValue() As Nullable(Of Double)
		Get
			Return Me._NeutralisingValue
		End Get
		Set
			If (Me._NeutralisingValue.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._NeutralisingValue = value
				Me.SendPropertyChanged("NeutralisingValue")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECApplicationTypeID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property RALVATECApplicationTypeID() As Integer
		Get
			Return Me._RALVATECApplicationTypeID
		End Get
		Set
			If ((Me._RALVATECApplicationTypeID = value)  _
						= false) Then
				' Once the application type reference is loaded or assigned, change
				' RALVATEC_ApplicationType instead of the ID. Otherwise the two would disagree.
				If Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._RALVATECApplicationTypeID = value
				Me.SendPropertyChanged("RALVATECApplicationTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UniqueRefLocal() As System.Guid
		Get
			Return Me._UniqueRefLocal
		End Get
		Set
			If ((Me._UniqueRefLocal = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._UniqueRefLocal = value
				Me.SendPropertyChanged("UniqueRefLocal")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property DateCreated() As Date
		Get
			Return Me._DateCreated
		End Get
		Set
			If ((Me._DateCreated = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DateCreated = value
				Me.SendPropertyChanged("DateCreated")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property DateModified() As Date
		Get
			Return Me._DateModified
		End Get
		Set
			If ((Me._DateModified = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DateModified = value
				Me.SendPropertyChanged("DateModified")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The database sets this rowversion on every write; AutoSync Always reloads it after each
	''' insert and update, and IsVersion makes LINQ to SQL use it for optimistic concurrency checks
	''' when saving.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As Global.System.Data.Linq.Binary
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IsTestType", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property IsTestType() As Boolean
		Get
			Return Me._IsTestType
		End Get
		Set
			If ((Me._IsTestType = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._IsTestType = value
				Me.SendPropertyChanged("IsTestType")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The storage field is _SupplierID, but the association keys on the property name
	''' RALVATECSupplierID. Null means no supplier.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SupplierID", DbType:="Int")>  _
	Public Property RALVATECSupplierID() As Nullable(Of Integer)
		Get
			Return Me._SupplierID
		End Get
		Set
			If (Me._SupplierID.Equals(value) = false) Then
				' Same guard as the application type ID: once the supplier reference is loaded or
				' assigned, the key changes only through RALVATEC_Supplier.
				If Me._RALVATEC_Supplier.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._SupplierID = value
				Me.SendPropertyChanged("RALVATECSupplierID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column keeps two decimal places; the setter does no rounding, so any extra places are
	''' left to the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cost", DbType:="Decimal(18,2)")>  _
	Public Property Cost() As Nullable(Of Decimal)
		Get
			Return Me._Cost
		End Get
		Set
			If (Me._Cost.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Cost = value
				Me.SendPropertyChanged("Cost")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CostUnit", DbType:="Varchar(20)")>  _
	Public Property CostUnit() As String
		Get
			Return Me._CostUnit
		End Get
		Set
			If (String.Equals(Me._CostUnit, value) = false) Then
				Me.SendPropertyChanging
				Me._CostUnit = value
				Me.SendPropertyChanged("CostUnit")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="OtherBlend_OtherBlendNutrient", Storage:="_OtherBlendNutrients", ThisKey:="OtherBlendID", OtherKey:="OtherBlendID")>  _
	Public Property OtherBlendNutrients() As EntitySet(Of OtherBlendNutrient)
		Get
			Return Me._OtherBlendNutrients
		End Get
		Set
			' Assign replaces the contents of the existing set instead of swapping in the given
			' instance, so the attach and detach callbacks from the constructor keep running for
			' the new items.
			Me._OtherBlendNutrients.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="OtherBlend_RecommendationBlend", Storage:="_RecommendationBlends", ThisKey:="OtherBlendID", OtherKey:="OtherBlendID")>  _
	Public Property RecommendationBlends() As EntitySet(Of RecommendationBlend)
		Get
			Return Me._RecommendationBlends
		End Get
		Set
			Me._RecommendationBlends.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="OtherBlend_RecommendationBlendActual", Storage:="_RecommendationBlendActuals", ThisKey:="OtherBlendID", OtherKey:="OtherBlendID")>  _
	Public Property RecommendationBlendActuals() As EntitySet(Of RecommendationBlendActual)
		Get
			Return Me._RecommendationBlendActuals
		End Get
		Set
			Me._RecommendationBlendActuals.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_OtherBlend", Storage:="_RALVATEC_ApplicationType", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID", IsForeignKey:=true)>  _
	Public Property RALVATEC_ApplicationType() As RALVATEC_ApplicationType
		Get
			Return Me._RALVATEC_ApplicationType.Entity
		End Get
		Set
			Dim previousValue As RALVATEC_ApplicationType = Me._RALVATEC_ApplicationType.Entity
			' The second condition lets the first assignment through even when it repeats the
			' current value, for example setting Nothing on a new instance, so the reference
			' becomes assigned and the ID field is synced.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The old link is cleared before this blend is removed from the old parent's list,
				' so if that removal calls back into this setter, the reference is already
				' Nothing, the test above fails and the call returns instead of recursing.
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._RALVATEC_ApplicationType.Entity = Nothing
					previousValue.OtherBlends.Remove(Me)
				End If
				' Set before the Add for the same reason: a callback from value.OtherBlends that
				' assigns this reference again finds an equal, assigned value and does nothing.
				Me._RALVATEC_ApplicationType.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.OtherBlends.Add(Me)
					' Written to the field directly because the RALVATECApplicationTypeID setter
					' would throw now that the reference holds a value; no PropertyChanged is
					' raised for the ID itself. Example: assigning a type whose
					' RALVATECApplicationTypeID is 4 leaves this blend's ID at 4.
					Me._RALVATECApplicationTypeID = value.RALVATECApplicationTypeID
				Else
					' Clearing the reference resets the key to 0, the Integer default, because
					' this field cannot hold Nothing.
					Me._RALVATECApplicationTypeID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("RALVATEC_ApplicationType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Supplier_OtherBlend", Storage:="_RALVATEC_Supplier", ThisKey:="RALVATECSupplierID", OtherKey:="RALVATECSupplierID", IsForeignKey:=true)>  _
	Public Property RALVATEC_Supplier() As RALVATEC_Supplier
		Get
			Return Me._RALVATEC_Supplier.Entity
		End Get
		Set
			Dim previousValue As RALVATEC_Supplier = Me._RALVATEC_Supplier.Entity
			' Follows the same steps as RALVATEC_ApplicationType: the old link is cleared before
			' removal from the old supplier's list, and the new one is set before the Add, with
			' _SupplierID written directly to bypass the throwing RALVATECSupplierID setter.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._RALVATEC_Supplier.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._RALVATEC_Supplier.Entity = Nothing
					previousValue.OtherBlends.Remove(Me)
				End If
				Me._RALVATEC_Supplier.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.OtherBlends.Add(Me)
					Me._SupplierID = value.RALVATECSupplierID
				Else
					' Unlike the application type key, the supplier key is nullable, so removing
					' the supplier stores Nothing rather than 0.
					Me._SupplierID = CType(Nothing,Nullable(Of Integer))
				End If
				Me.SendPropertyChanged("RALVATEC_Supplier")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' LINQ to SQL uses this notice to copy an entity's original values before its first edit, so
	''' every setter calls it before writing its field; nothing is raised when no handler is
	''' attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Raised after the write, carrying the property's name; like the changing event, it is skipped
	''' when no handler is attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Runs when a nutrient is added to OtherBlendNutrients: it announces a change on this blend,
	''' then points the nutrient's OtherBlend at this instance. The detach callbacks set that
	''' reference to Nothing on removal, and the other two pairs repeat the pattern for their child
	''' types.
	''' </summary>
	Private Sub attach_OtherBlendNutrients(ByVal entity As OtherBlendNutrient)
		Me.SendPropertyChanging
		entity.OtherBlend = Me
	End Sub
	
	Private Sub detach_OtherBlendNutrients(ByVal entity As OtherBlendNutrient)
		Me.SendPropertyChanging
		entity.OtherBlend = Nothing
	End Sub
	
	Private Sub attach_RecommendationBlends(ByVal entity As RecommendationBlend)
		Me.SendPropertyChanging
		entity.OtherBlend = Me
	End Sub
	
	Private Sub detach_RecommendationBlends(ByVal entity As RecommendationBlend)
		Me.SendPropertyChanging
		entity.OtherBlend = Nothing
	End Sub
	
	Private Sub attach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
		Me.SendPropertyChanging
		entity.OtherBlend = Me
	End Sub
	
	Private Sub detach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
		Me.SendPropertyChanging
		entity.OtherBlend = Nothing
	End Sub
End Class
