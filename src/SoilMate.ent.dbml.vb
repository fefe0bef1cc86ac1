' Maps three database tables to LINQ to SQL entity classes: Enterprise, RALVATEC_ApplicationType,
' and RALVATEC_BlendApplicationType, which pairs one blend with one application type. Scalar
' properties raise PropertyChanging before the field is written and PropertyChanged after, and
' only when the value really differs. Enterprise and RALVATEC_ApplicationType hold child
' collections whose add and remove handlers point each child back at its parent.
' RALVATEC_BlendApplicationType holds single references whose setters keep the parent's collection
' and its own key field in step. Once a reference is loaded or assigned, its key can only change
' through that reference.
Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


''' <summary>
''' Root row of dbo.Enterprise, keyed by EnterpriseID, and the parent side of six associations whose
''' children carry a matching EnterpriseID column.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Enterprise")>  _
Public Class Enterprise
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance serves every Enterprise and every property. Its property name is
	''' empty, so PropertyChanging listeners learn only that something on the object is about to
	''' change, not which member.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _EnterpriseID As Integer
	
	Private _EnterpriseName As String
	
	Private _CustomBlendPrefix As String
	
	Private _ProductName As String
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	''' <summary>
	''' Each of the six child sets is built once in New and never replaced. The association setters
	''' copy into it through Assign, so the handlers bound at construction stay attached for the
	''' object's lifetime.
	''' </summary>
	Private _RALVATEC_Ingredients As EntitySet(Of RALVATEC_Ingredient)
	
	Private _RALVATEC_Components As EntitySet(Of RALVATEC_Component)
	
	Private _RALVATEC_Blends As EntitySet(Of RALVATEC_Blend)
	
	Private _EvaluationEnterprises As EntitySet(Of EvaluationEnterprise)
	
	Private _CropLocations As EntitySet(Of CropLocation)
	
	Private _EnterpriseAnalytes As EntitySet(Of EnterpriseAnalyte)
	
	Public Sub New()
		MyBase.New
		' Every set must exist before a getter, setter or loader reaches it. If one of these lines
		' were skipped, the matching property would return Nothing and its setter would fail on
		' Assign.
		Me._RALVATEC_Ingredients = New EntitySet(Of RALVATEC_Ingredient)(AddressOf Me.attach_RALVATEC_Ingredients, AddressOf Me.detach_RALVATEC_Ingredients)
		Me._RALVATEC_Components = New EntitySet(Of RALVATEC_Component)(AddressOf Me.attach_RALVATEC_Components, AddressOf Me.detach_RALVATEC_Components)
		Me._RALVATEC_Blends = New EntitySet(Of RALVATEC_Blend)(AddressOf Me.attach_RALVATEC_Blends, AddressOf Me.detach_RALVATEC_Blends)
		Me._EvaluationEnterprises = New EntitySet(Of EvaluationEnterprise)(AddressOf Me.attach_EvaluationEnterprises, AddressOf Me.detach_EvaluationEnterprises)
		Me._CropLocations = New EntitySet(Of CropLocation)(AddressOf Me.attach_CropLocations, AddressOf Me.detach_CropLocations)
		Me._EnterpriseAnalytes = New EntitySet(Of EnterpriseAnalyte)(AddressOf Me.attach_EnterpriseAnalytes, AddressOf Me.detach_EnterpriseAnalytes)
	End Sub
	
	''' <summary>
	''' The key has no IsDbGenerated flag, so the database does not supply it. A new Enterprise
	''' whose key is never set is inserted with key 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnterpriseID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property EnterpriseID() As Integer
		Get
			Return Me._EnterpriseID
		End Get
		Set
			' Assigning the current value returns without raising either event, so a change
			' tracker listening to this object sees no modification.
			If ((Me._EnterpriseID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._EnterpriseID = value
				Me.SendPropertyChanged("EnterpriseID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' String.Equals here is ordinal and case-sensitive, and it handles Nothing on either side.
	''' Changing "Farm" to "farm" raises both events, while Nothing to Nothing raises none.
	''' CanBeNull:=false still lets Nothing be stored in memory; the NOT NULL rule bites only when
	''' the row is written.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnterpriseName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property EnterpriseName() As String
		Get
			Return Me._EnterpriseName
		End Get
		Set
			If (String.Equals(Me._EnterpriseName, value) = false) Then
				Me.SendPropertyChanging
				Me._EnterpriseName = value
				Me.SendPropertyChanged("EnterpriseName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomBlendPrefix", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property CustomBlendPrefix() As String
		Get
			Return Me._CustomBlendPrefix
		End Get
		Set
			If (String.Equals(Me._CustomBlendPrefix, value) = false) Then
				Me.SendPropertyChanging
				Me._CustomBlendPrefix = value
				Me.SendPropertyChanged("CustomBlendPrefix")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The only string column on this table without NOT NULL, so Nothing maps to SQL NULL here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductName", DbType:="VarChar(50)")>  _
	Public Property ProductName() As String
		Get
			Return Me._ProductName
		End Get
		Set
			If (String.Equals(Me._ProductName, value) = false) Then
				Me.SendPropertyChanging
				Me._ProductName = value
				Me.SendPropertyChanged("ProductName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never keeps this column out of the concurrency comparison LINQ to SQL makes on
	''' update and delete. It is mapped as plain Binary(8), not flagged as a version column.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' Object.Equals treats two Nothing values as equal and otherwise defers to Binary's
			' own Equals.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This is the collection side of the association: it has no IsForeignKey, so Enterprise is the
	''' parent. Children are matched by their EnterpriseID equalling this row's EnterpriseID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_RALVATEC_Ingredient", Storage:="_RALVATEC_Ingredients", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID")>  _
	Public Property RALVATEC_Ingredients() As EntitySet(Of RALVATEC_Ingredient)
		Get
			Return Me._RALVATEC_Ingredients
		End Get
		Set
			' Assign refills the existing set rather than swapping the field. Items leaving and
			' entering the set pass through the detach and attach handlers wired in New.
			Me._RALVATEC_Ingredients.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_RALVATEC_Component", Storage:="_RALVATEC_Components", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID")>  _
	Public Property RALVATEC_Components() As EntitySet(Of RALVATEC_Component)
		Get
			Return Me._RALVATEC_Components
		End Get
		Set
			Me._RALVATEC_Components.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_RALVATEC_Blend", Storage:="_RALVATEC_Blends", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID")>  _
	Public Property RALVATEC_Blends() As EntitySet(Of RALVATEC_Blend)
		Get
			Return Me._RALVATEC_Blends
		End Get
		Set
			Me._RALVATEC_Blends.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_EvaluationEnterprise", Storage:="_EvaluationEnterprises", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID")>  _
	Public Property EvaluationEnterprises() As EntitySet(Of EvaluationEnterprise)
		Get
			Return Me._EvaluationEnterprises
		End Get
		Set
			Me._EvaluationEnterprises.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_CropLocation", Storage:="_CropLocations", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID")>  _
	Public Property CropLocations() As EntitySet(Of CropLocation)
		Get
			Return Me._CropLocations
		End Get
		Set
			Me._CropLocations.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_EnterpriseAnalyte", Storage:="_EnterpriseAnalytes", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID")>  _
	Public Property EnterpriseAnalytes() As EntitySet(Of EnterpriseAnalyte)
		Get
			Return Me._EnterpriseAnalytes
		End Get
		Set
			Me._EnterpriseAnalytes.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Called before a field is written, so listeners still see the old value. The Nothing check
	''' skips the raise when no handler is subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing event, a fresh args object is built for each raise so that it carries
	''' the property's name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Runs when an item is added to RALVATEC_Ingredients. It raises this object's changing event, then
	''' points the item back at this enterprise.
	''' </summary>
	Private Sub attach_RALVATEC_Ingredients(ByVal entity As RALVATEC_Ingredient)
		Me.SendPropertyChanging
		entity.Enterprise = Me
	End Sub
	
	''' <summary>
	''' Runs when an item leaves RALVATEC_Ingredients. It raises this object's changing event, then
	''' hands the unlinking to the child's own Enterprise property.
	''' </summary>
	Private Sub detach_RALVATEC_Ingredients(ByVal entity As RALVATEC_Ingredient)
		Me.SendPropertyChanging
		entity.Enterprise = Nothing
	End Sub
	
	''' <summary>
	''' The remaining pairs follow the same two-step pattern for their own collection: announce the
	''' change on the parent first, then set or clear the child's Enterprise reference.
	''' </summary>
	Private Sub attach_RALVATEC_Components(ByVal entity As RALVATEC_Component)
		Me.SendPropertyChanging
		entity.Enterprise = Me
	End Sub
	
	Private Sub detach_RALVATEC_Components(ByVal entity As RALVATEC_Component)
		Me.SendPropertyChanging
		entity.Enterprise = Nothing
	End Sub
	
	Private Sub attach_RALVATEC_Blends(ByVal entity As RALVATEC_Blend)
		Me.SendPropertyChanging
		entity.Enterprise = Me
	End Sub
	
	Private Sub detach_RALVATEC_Blends(ByVal entity As RALVATEC_Blend)
		Me.SendPropertyChanging
		entity.Enterprise = Nothing
	End Sub
	
	Private Sub attach_EvaluationEnterprises(ByVal entity As EvaluationEnterprise)
		Me.SendPropertyChanging
		entity.Enterprise = Me
	End Sub
	
	Private Sub detach_EvaluationEnterprises(ByVal entity As EvaluationEnterprise)
		Me.SendPropertyChanging
		entity.Enterprise = Nothing
	End Sub
	
	Private Sub attach_CropLocations(ByVal entity As CropLocation)
		Me.SendPropertyChanging
		entity.Enterprise = Me
	End Sub
	
	Private Sub detach_CropLocations(ByVal entity As CropLocation)
		Me.SendPropertyChanging
		entity.Enterprise = Nothing
	End Sub
	
	Private Sub attach_EnterpriseAnalytes(ByVal entity As EnterpriseAnalyte)
		Me.SendPropertyChanging
		entity.Enterprise = Me
	End Sub
	
	Private Sub detach_EnterpriseAnalytes(ByVal entity As EnterpriseAnalyte)
		Me.SendPropertyChanging
		entity.Enterprise = Nothing
	End Sub
End Class

''' <summary>
''' Lookup row of dbo.RALVATEC_ApplicationType. It is the parent of four child collections, each
''' matched on RALVATECApplicationTypeID.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RALVATEC_ApplicationType")>  _
Public Class RALVATEC_ApplicationType
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Same shared, nameless args as in Enterprise. It is one instance per class, reused by every
	''' object of this type.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _RALVATECApplicationTypeID As Integer
	
	Private _ApplicationTypeName As String
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _OtherBlends As EntitySet(Of OtherBlend)
	
	Private _RecommendationBlends As EntitySet(Of RecommendationBlend)
	
	Private _RALVATEC_BlendApplicationTypes As EntitySet(Of RALVATEC_BlendApplicationType)
	
	Private _RecommendationBlendActuals As EntitySet(Of RecommendationBlendActual)
	
	Public Sub New()
		MyBase.New
		' Each set gets attach and detach handlers, so children added here get their
		' RALVATEC_ApplicationType reference set to this object.
		Me._OtherBlends = New EntitySet(Of OtherBlend)(AddressOf Me.attach_OtherBlends, AddressOf Me.detach_OtherBlends)
		Me._RecommendationBlends = New EntitySet(Of RecommendationBlend)(AddressOf Me.attach_RecommendationBlends, AddressOf Me.detach_RecommendationBlends)
		Me._RALVATEC_BlendApplicationTypes = New EntitySet(Of RALVATEC_BlendApplicationType)(AddressOf Me.attach_RALVATEC_BlendApplicationTypes, AddressOf Me.detach_RALVATEC_BlendApplicationTypes)
		Me._RecommendationBlendActuals = New EntitySet(Of RecommendationBlendActual)(AddressOf Me.attach_RecommendationBlendActuals, AddressOf Me.detach_RecommendationBlendActuals)
	End Sub
	
	''' <summary>
	''' The primary key is also the value children copy into their own RALVATECApplicationTypeID
	''' when linked. In RALVATEC_BlendApplicationType this copy happens once, when the reference is
	''' set, and is not refreshed if this key changes later.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECApplicationTypeID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property RALVATECApplicationTypeID() As Integer
		Get
			Return Me._RALVATECApplicationTypeID
		End Get
		Set
			If ((Me._RALVATECApplicationTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._RALVATECApplicationTypeID = value
				Me.SendPropertyChanged("RALVATECApplicationTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplicationTypeName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property ApplicationTypeName() As String
		Get
			Return Me._ApplicationTypeName
		End Get
		Set
			If (String.Equals(Me._ApplicationTypeName, value) = false) Then
				Me.SendPropertyChanging
				Me._ApplicationTypeName = value
				Me.SendPropertyChanged("ApplicationTypeName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Excluded from the concurrency comparison on update and delete by UpdateCheck.Never.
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
	
	''' <summary>
	''' Parent side of the link; it has no IsForeignKey flag. OtherBlend rows join here when their
	''' RALVATECApplicationTypeID equals this key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_OtherBlend", Storage:="_OtherBlends", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID")>  _
	Public Property OtherBlends() As EntitySet(Of OtherBlend)
		Get
			Return Me._OtherBlends
		End Get
		Set
			' Refills the existing set, so the handlers bound in New keep running for each item
			' added or removed.
			Me._OtherBlends.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_RecommendationBlend", Storage:="_RecommendationBlends", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID")>  _
	Public Property RecommendationBlends() As EntitySet(Of RecommendationBlend)
		Get
			Return Me._RecommendationBlends
		End Get
		Set
			Me._RecommendationBlends.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_RALVATEC_BlendApplicationType", Storage:="_RALVATEC_BlendApplicationTypes", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID")>  _
	Public Property RALVATEC_BlendApplicationTypes() As EntitySet(Of RALVATEC_BlendApplicationType)
		Get
			Return Me._RALVATEC_BlendApplicationTypes
		End Get
		Set
			Me._RALVATEC_BlendApplicationTypes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_RecommendationBlendActual", Storage:="_RecommendationBlendActuals", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID")>  _
	Public Property RecommendationBlendActuals() As EntitySet(Of RecommendationBlendActual)
		Get
			Return Me._RecommendationBlendActuals
		End Get
		Set
			Me._RecommendationBlendActuals.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised by every scalar setter and by each attach and detach handler below, always before the
	''' state it announces is altered.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Raises the parent's changing event first, then hands the back-reference to the child's
	''' RALVATEC_ApplicationType property.
	''' </summary>
	Private Sub attach_OtherBlends(ByVal entity As OtherBlend)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Me
	End Sub
	
	Private Sub detach_OtherBlends(ByVal entity As OtherBlend)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Nothing
	End Sub
	
	Private Sub attach_RecommendationBlends(ByVal entity As RecommendationBlend)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Me
	End Sub
	
	Private Sub detach_RecommendationBlends(ByVal entity As RecommendationBlend)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Nothing
	End Sub
	
	''' <summary>
	''' Called from the RALVATEC_BlendApplicationType setter through Add. The nested assignment it makes
	''' finds the reference already equal and does nothing.
	''' </summary>
	Private Sub attach_RALVATEC_BlendApplicationTypes(ByVal entity As RALVATEC_BlendApplicationType)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Me
	End Sub
	
	''' <summary>
	''' Reached from the RALVATEC_BlendApplicationType setter's Remove call. By then that setter has
	''' already cleared its reference, so this assignment of Nothing finds the values equal and
	''' returns early.
	''' </summary>
	Private Sub detach_RALVATEC_BlendApplicationTypes(ByVal entity As RALVATEC_BlendApplicationType)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Nothing
	End Sub
	
	Private Sub attach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Me
	End Sub
	
	Private Sub detach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
		Me.SendPropertyChanging
		entity.RALVATEC_ApplicationType = Nothing
	End Sub
End Class

''' <summary>
''' One row per blend and application type pairing. It carries two keys, each guarded by a
''' reference, and owns no collections.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RALVATEC_BlendApplicationType")>  _
Public Class RALVATEC_BlendApplicationType
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Primary key without IsDbGenerated, so the caller must supply a distinct value before insert.
	''' </summary>
	Private _RALVATECBlendApplicationTypeID As Integer
	
	Private _RALVATECBlendID As Integer
	
	Private _RALVATECApplicationTypeID As Integer
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	''' <summary>
	''' The two references hold the loaded or assigned parent rows. Each pairs with one key field
	''' below: this one with _RALVATECApplicationTypeID and the next with _RALVATECBlendID.
	''' </summary>
	Private _RALVATEC_ApplicationType As EntityRef(Of RALVATEC_ApplicationType)
	
	Private _RALVATEC_Blend As EntityRef(Of RALVATEC_Blend)
	
	''' <summary>
	''' Both references start empty and unassigned, so HasLoadedOrAssignedValue is False. The raw
	''' keys can be set freely until a reference is loaded or assigned.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._RALVATEC_ApplicationType = New EntityRef(Of RALVATEC_ApplicationType)
		Me._RALVATEC_Blend = New EntityRef(Of RALVATEC_Blend)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECBlendApplicationTypeID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property RALVATECBlendApplicationTypeID() As Integer
		Get
			Return Me._RALVATECBlendApplicationTypeID
		End Get
		Set
			If ((Me._RALVATECBlendApplicationTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._RALVATECBlendApplicationTypeID = value
				Me.SendPropertyChanged("RALVATECBlendApplicationTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Column that the RALVATEC_Blend association reads as ThisKey. Setting it is only allowed
	''' while that reference is still untouched.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECBlendID", DbType:="Int NOT NULL")>  _
	Public Property RALVATECBlendID() As Integer
		Get
			Return Me._RALVATECBlendID
		End Get
		Set
			If ((Me._RALVATECBlendID = value)  _
						= false) Then
				' Once the blend reference has been loaded or assigned, changing the raw key
				' throws, so the key and the referenced blend cannot disagree.
				If Me._RALVATEC_Blend.HasLoadedOrAssignedValue Then
					Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._RALVATECBlendID = value
				Me.SendPropertyChanged("RALVATECBlendID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECApplicationTypeID", DbType:="Int NOT NULL")>  _
	Public Property RALVATECApplicationTypeID() As Integer
		Get
			Return Me._RALVATECApplicationTypeID
		End Get
		Set
			If ((Me._RALVATECApplicationTypeID = value)  _
						= false) Then
				' Once the application type reference is loaded or assigned, the key may only
				' change through RALVATEC_ApplicationType.
				If Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue Then
					Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._RALVATECApplicationTypeID = value
				Me.SendPropertyChanged("RALVATECApplicationTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Version-like column that is not part of concurrency checks, because UpdateCheck is Never.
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
	
	''' <summary>
	''' IsForeignKey marks this side as the owner of RALVATECApplicationTypeID. The parent's
	''' RALVATEC_BlendApplicationTypes set is the other end of the same association.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_RALVATEC_BlendApplicationType", Storage:="_RALVATEC_ApplicationType", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID", IsForeignKey:=true)>  _
	Public Property RALVATEC_ApplicationType() As RALVATEC_ApplicationType
		Get
			Return Me._RALVATEC_ApplicationType.Entity
		End Get
		Set
			' Reading Entity may load the parent from the database when a deferred source is
			' attached. That load also makes HasLoadedOrAssignedValue True.
			Dim previousValue as RALVATEC_ApplicationType = Me._RALVATEC_ApplicationType.Entity
			' The second test lets the body run even when both values are Nothing, if the
			' reference was never assigned. Example: on a new row with RALVATECApplicationTypeID
			' set to 5, assigning Nothing still marks the reference as assigned and resets the key
			' to 0.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' Worked case: moving from type 3 to type 7. The reference is cleared first, so
				' the old parent's detach handler re-enters this setter with Nothing, finds it
				' equal and does nothing. The reference is then set to type 7 before Add, so the
				' attach handler's re-entry is also a no-op. Finally the key becomes 7.
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._RALVATEC_ApplicationType.Entity = Nothing
					previousValue.RALVATEC_BlendApplicationTypes.Remove(Me)
				End If
				Me._RALVATEC_ApplicationType.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					' The reference must already hold value here. Otherwise the attach handler's
					' assignment would pass the equality test and run this body again.
					value.RALVATEC_BlendApplicationTypes.Add(Me)
					' Writes the field rather than the RALVATECApplicationTypeID property, whose setter
					' would throw now that the reference is assigned. No change event is raised
					' for the key column itself.
					Me._RALVATECApplicationTypeID = value.RALVATECApplicationTypeID
				Else
					' CType(Nothing, Integer) is 0, so unlinking leaves the key at 0, not at a
					' null value.
					Me._RALVATECApplicationTypeID = CType(Nothing,Integer)
				End If
				' Listeners are told about the reference, never about RALVATECApplicationTypeID,
				' even though that key changed too.
				Me.SendPropertyChanged("RALVATEC_ApplicationType")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RALVATEC_BlendApplicationType", Storage:="_RALVATEC_Blend", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID", IsForeignKey:=true)>  _
	Public Property RALVATEC_Blend() As RALVATEC_Blend
		Get
			Return Me._RALVATEC_Blend.Entity
		End Get
		Set
			' Same order as RALVATEC_ApplicationType: clear before Remove and set before Add, so the
			' handlers on the blend side re-enter this setter as a no-op.
			Dim previousValue as RALVATEC_Blend = Me._RALVATEC_Blend.Entity
			' Same early-exit rule as above. Assigning the blend already held is ignored, but only
			' once the reference has been loaded or assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._RALVATEC_Blend.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' Clearing the reference before Remove makes any re-entry from the old blend's
					' handler compare Nothing to Nothing and return early.
					Me._RALVATEC_Blend.Entity = Nothing
					previousValue.RALVATEC_BlendApplicationTypes.Remove(Me)
				End If
				' Assigned before Add for the same reason: the blend side finds this reference
				' already pointing at it. Example: linking blend 12 leaves RALVATECBlendID at 12
				' after the field write below.
				Me._RALVATEC_Blend.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.RALVATEC_BlendApplicationTypes.Add(Me)
					' Writes the field directly, which skips the RALVATECBlendID setter's throw and its
					' change event.
					Me._RALVATECBlendID = value.RALVATECBlendID
				Else
					' Unlinking sets RALVATECBlendID to 0.
					Me._RALVATECBlendID = CType(Nothing,Integer)
				End If
				' As with the application type, only the association name is announced, not
				' RALVATECBlendID.
				Me.SendPropertyChanged("RALVATEC_Blend")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' The same changing-event raise as in the two parent classes. It is called by the key setters
	''' and by both association setters before they write anything.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Called last in each setter, after the field and any linked collections have been updated.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
