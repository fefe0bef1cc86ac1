' Maps two database tables to LINQ to SQL entity classes: one for ingredients and one for
' components, each tied to an Enterprise parent, with components also tied to a Ref_Component.
' Each column setter compares the new value with the stored one. Only on a real change does it
' raise PropertyChanging before the write and PropertyChanged after it, so a change tracker sees
' the old state first. Parent references are kept consistent from both ends: setting one moves the
' row from the old parent's collection to the new one and copies the parent's key. Adding to a
' child set calls back into the child so that it points here. Raw key properties refuse to change
' once the matching reference has been loaded or assigned.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Linq

''' <summary>
''' Each instance stands for one row of the ingredient table; its associations are two child sets
''' keyed on RALVATECIngredientID and one Enterprise parent keyed on EnterpriseID.
''' </summary>
<Table(Name:="dbo.RALVATEC_Ingredient")> _
Public Class RALVATEC_Ingredient
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name is reused for every changing notification,
    ''' so no object is allocated per call, but listeners cannot tell from these args which property
    ''' is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _RALVATECIngredientID As Integer

    Private _EnterpriseID As Integer

    Private _IngredientName As String

    Private _IngredientInfo As String

    Private _ProductNumber As String

    Private _RALVATECStatusID As String

    Private _CustomIngredient As Boolean

    Private _TraceElement As Boolean

    Private _DefaultTableID As System.Nullable(Of Integer)

    Private _UpdateVer As System.Data.Linq.Binary

    Private _RALVATEC_BlendIngredients As EntitySet(Of RALVATEC_BlendIngredient)

    Private _RALVATEC_IngredientComponents As EntitySet(Of RALVATEC_IngredientComponent)

    ''' <summary>
    ''' Holds the Enterprise parent; the EnterpriseID setter and the Enterprise setter both read
    ''' whether it has a loaded or assigned value.
    ''' </summary>
    Private _Enterprise As EntityRef(Of Enterprise)

    Public Sub New()
        MyBase.New()
        ' The attach and detach handlers run whenever an item is added to or removed from the
        ' set. They keep the item's back-reference, and so its RALVATECIngredientID, in step with
        ' membership.
        Me._RALVATEC_BlendIngredients = New EntitySet(Of RALVATEC_BlendIngredient)(AddressOf Me.attach_RALVATEC_BlendIngredients, AddressOf Me.detach_RALVATEC_BlendIngredients)
        Me._RALVATEC_IngredientComponents = New EntitySet(Of RALVATEC_IngredientComponent)(AddressOf Me.attach_RALVATEC_IngredientComponents, AddressOf Me.detach_RALVATEC_IngredientComponents)
        ' The reference starts empty, so HasLoadedOrAssignedValue is False until a parent is
        ' loaded or set, which is what allows EnterpriseID to be written directly on a new object.
        Me._Enterprise = New EntityRef(Of Enterprise)()
    End Sub

    ''' <summary>
    ''' The key is not marked as database-generated, so the caller must set a unique
    ''' RALVATECIngredientID before inserting.
    ''' </summary>
    <Column(Storage:="_RALVATECIngredientID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property RALVATECIngredientID() As Integer
        Get
            Return Me._RALVATECIngredientID
        End Get

        Set(ByVal value As Integer)
            ' Skipping equal values means that writing 5 over 5 raises no events and the tracker
            ' sees no change.
            If (Me._RALVATECIngredientID <> value) Then
                Me.SendPropertyChanging()
                Me._RALVATECIngredientID = value
                Me.SendPropertyChanged("RALVATECIngredientID")
            End If
        End Set
    End Property

    <Column(Storage:="_EnterpriseID", DbType:="Int NOT NULL")> _
    Public Property EnterpriseID() As Integer
        Get
            Return Me._EnterpriseID
        End Get

        Set(ByVal value As Integer)
            If (Me._EnterpriseID <> value) Then
                ' Once the Enterprise reference holds an object, changing only the raw key would
                ' make the key disagree with that object, so it throws; change the parent through
                ' the Enterprise property instead. Writing the same key still succeeds because the
                ' outer comparison fails first.
                If Me._Enterprise.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._EnterpriseID = value
                Me.SendPropertyChanged("EnterpriseID")
            End If
        End Set
    End Property

    <Column(Storage:="_IngredientName", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property IngredientName() As String
        Get
            Return Me._IngredientName
        End Get

        Set(ByVal value As String)
            ' The shared String.Equals treats two Nothing values as equal and compares ordinally,
            ' so Nothing over Nothing raises nothing, while "abc" over "Abc" counts as a change.
            If (String.Equals(Me._IngredientName, value) = False) Then
                Me.SendPropertyChanging()
                Me._IngredientName = value
                Me.SendPropertyChanged("IngredientName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateCheck.Never keeps this Text column out of the optimistic concurrency check, so a
    ''' conflicting edit to it by someone else does not cause a conflict on submit.
    ''' </summary>
    <Column(Storage:="_IngredientInfo", DbType:="Text", UpdateCheck:=UpdateCheck.Never)> _
    Public Property IngredientInfo() As String
        Get
            Return Me._IngredientInfo
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._IngredientInfo, value) = False) Then
                Me.SendPropertyChanging()
                Me._IngredientInfo = value
                Me.SendPropertyChanged("IngredientInfo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The 12-character limit is only declared for the mapping; the setter does not check the
    ''' length.
    ''' </summary>
    <Column(Storage:="_ProductNumber", DbType:="VarChar(12) NOT NULL", CanBeNull:=False)> _
    Public Property ProductNumber() As String
        Get
            Return Me._ProductNumber
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._ProductNumber, value) = False) Then
                Me.SendPropertyChanging()
                Me._ProductNumber = value
                Me.SendPropertyChanged("ProductNumber")
            End If
        End Set
    End Property

    <Column(Storage:="_RALVATECStatusID", DbType:="VarChar(5) NOT NULL", CanBeNull:=False)> _
    Public Property RALVATECStatusID() As String
        Get
            Return Me._RALVATECStatusID
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._RALVATECStatusID, value) = False) Then
                Me.SendPropertyChanging()
                Me._RALVATECStatusID = value
                Me.SendPropertyChanged("RALVATECStatusID")
            End If
        End Set
    End Property

    <Column(Storage:="_CustomIngredient", DbType:="Bit NOT NULL")> _
    Public Property CustomIngredient() As Boolean
        Get
            Return Me._CustomIngredient
        End Get

        Set(ByVal value As Boolean)
            If (Me._CustomIngredient <> value) Then
                Me.SendPropertyChanging()
                Me._CustomIngredient = value
                Me.SendPropertyChanged("CustomIngredient")
            End If
        End Set
    End Property

    <Column(Storage:="_TraceElement", DbType:="Bit NOT NULL")> _
    Public Property TraceElement() As Boolean
        Get
            Return Me._TraceElement
        End Get

        Set(ByVal value As Boolean)
            If (Me._TraceElement <> value) Then
                Me.SendPropertyChanging()
                Me._TraceElement = value
                Me.SendPropertyChanged("TraceElement")
            End If
        End Set
    End Property

    <Column(Storage:="_DefaultTableID", DbType:="Int")> _
    Public Property DefaultTableID() As System.Nullable(Of Integer)
        Get
            Return Me._DefaultTableID
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals treats Nothing and Nothing as equal but Nothing and 0 as different,
            ' so changing from Nothing to 0 raises both events.
            If (Me._DefaultTableID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._DefaultTableID = value
                Me.SendPropertyChanged("DefaultTableID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' It is not flagged as a version column or as database-generated, so the mapping reads and
    ''' writes it like ordinary data, and UpdateCheck.Never keeps it out of conflict detection.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get

        Set(ByVal value As System.Data.Linq.Binary)
            ' Binary compares by content, so assigning a new Binary holding the same bytes raises
            ' no events.
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="RALVATEC_Ingredient_RALVATEC_BlendIngredient", Storage:="_RALVATEC_BlendIngredients", ThisKey:="RALVATECIngredientID", OtherKey:="RALVATECIngredientID")> _
    Public Property RALVATEC_BlendIngredients() As EntitySet(Of RALVATEC_BlendIngredient)
        Get
            Return Me._RALVATEC_BlendIngredients
        End Get

        Set(ByVal value As EntitySet(Of RALVATEC_BlendIngredient))
            ' Assign refills the existing set rather than replacing it, so the attach and detach
            ' handlers wired in the constructor stay in force.
            Me._RALVATEC_BlendIngredients.Assign(value)
        End Set
    End Property

    <Association(Name:="RALVATEC_Ingredient_RALVATEC_IngredientComponent", Storage:="_RALVATEC_IngredientComponents", ThisKey:="RALVATECIngredientID", OtherKey:="RALVATECIngredientID")> _
    Public Property RALVATEC_IngredientComponents() As EntitySet(Of RALVATEC_IngredientComponent)
        Get
            Return Me._RALVATEC_IngredientComponents
        End Get

        Set(ByVal value As EntitySet(Of RALVATEC_IngredientComponent))
            Me._RALVATEC_IngredientComponents.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' IsForeignKey marks this side as the one holding the key, so EnterpriseID on this row points
    ''' at the parent's EnterpriseID.
    ''' </summary>
    <Association(Name:="Enterprise_RALVATEC_Ingredient", Storage:="_Enterprise", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID", IsForeignKey:=True)> _
    Public Property Enterprise() As Enterprise
        Get
            Return Me._Enterprise.Entity
        End Get

        Set(ByVal value As Enterprise)
            Dim previousValue As Enterprise = Me._Enterprise.Entity

            ' It proceeds when the object differs or when nothing was ever loaded or assigned, so
            ' assigning Nothing to a fresh entity still runs and marks the reference as assigned.
            If ((Object.Equals(previousValue, value) _
                        = False) _
                        OrElse (Me._Enterprise.HasLoadedOrAssignedValue = False)) Then

                Me.SendPropertyChanging()

                If (Not (previousValue) Is Nothing) Then

                    ' The reference is cleared before removal from the old parent's collection. If
                    ' that removal calls back into this setter with Nothing, the nested call finds
                    ' no change and returns instead of recursing.
                    Me._Enterprise.Entity = Nothing
                    previousValue.RALVATEC_Ingredients.Remove(Me)
                End If

                Me._Enterprise.Entity = value
                If (value Is Nothing) Then

                    ' Assigning Nothing to an Integer stores 0, so removing the parent leaves
                    ' EnterpriseID at 0 rather than a null key.
                    Me._EnterpriseID = Nothing
                Else
                    ' The row joins the new parent's collection before the key is copied. For
                    ' example, a parent with EnterpriseID 7 leaves _EnterpriseID at 7. The field
                    ' is written directly because the EnterpriseID setter would now throw.
                    value.RALVATEC_Ingredients.Add(Me)
                    Me._EnterpriseID = value.EnterpriseID

                End If
                ' Only the Enterprise property is announced as changed, even though the stored key
                ' may have changed too.
                Me.SendPropertyChanged("Enterprise")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden backing field Visual Basic creates for the event;
        ' checking it skips raising when no one has subscribed.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then

            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then

            ' Unlike the changing notification, each changed notification gets new args carrying
            ' the property name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The parent raises its own changing notification first, then points the added child at itself
    ''' through the child's RALVATEC_Ingredient property.
    ''' </summary>
    Private Sub attach_RALVATEC_BlendIngredients(ByVal entity As RALVATEC_BlendIngredient)
        Me.SendPropertyChanging()
        entity.RALVATEC_Ingredient = Me
    End Sub

    ''' <summary>
    ''' On removal, the child's reference is set to Nothing through its own RALVATEC_Ingredient
    ''' property, and that setter decides what happens to its key.
    ''' </summary>
    Private Sub detach_RALVATEC_BlendIngredients(ByVal entity As RALVATEC_BlendIngredient)
        Me.SendPropertyChanging()
        entity.RALVATEC_Ingredient = Nothing
    End Sub

    Private Sub attach_RALVATEC_IngredientComponents(ByVal entity As RALVATEC_IngredientComponent)
        Me.SendPropertyChanging()
        entity.RALVATEC_Ingredient = Me
    End Sub

    Private Sub detach_RALVATEC_IngredientComponents(ByVal entity As RALVATEC_IngredientComponent)
        Me.SendPropertyChanging()
        entity.RALVATEC_Ingredient = Nothing
    End Sub
End Class

''' <summary>
''' Each instance stands for one row of the component table, with one child set keyed on
''' RALVATECComponentID and two parent references, Ref_Component and Enterprise.
''' </summary>
<Table(Name:="dbo.RALVATEC_Component")> _
Public Class RALVATEC_Component
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Shared and reused for every changing notification, with the same empty property name as in
    ''' the ingredient class.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _RALVATECComponentID As Integer

    Private _EnterpriseID As Integer

    Private _ComponentName As String

    Private _ComponentShortName As String

    ''' <summary>
    ''' Nullable, so a component may have no output order; Nothing and 0 are distinct values here.
    ''' </summary>
    Private _LabelOutputOrder As System.Nullable(Of Integer)

    Private _Weighting As System.Nullable(Of Integer)

    Private _IgnoreCompoundAnalysis As Boolean

    Private _IsPhosphorus As Boolean

    Private _IsCadmium As Boolean

    Private _ComponentID As System.Nullable(Of Integer)

    Private _DefaultTableID As System.Nullable(Of Integer)

    Private _UpdateVer As System.Data.Linq.Binary

    Private _RALVATEC_IngredientComponents As EntitySet(Of RALVATEC_IngredientComponent)

    ''' <summary>
    ''' Holds the optional Ref_Component parent, matched on the nullable ComponentID column.
    ''' </summary>
    Private _Ref_Component As EntityRef(Of Ref_Component)

    Private _Enterprise As EntityRef(Of Enterprise)

    Public Sub New()
        MyBase.New()
        ' Adding to or removing from this set updates the child's RALVATEC_Component reference
        ' through these handlers.
        Me._RALVATEC_IngredientComponents = New EntitySet(Of RALVATEC_IngredientComponent)(AddressOf Me.attach_RALVATEC_IngredientComponents, AddressOf Me.detach_RALVATEC_IngredientComponents)
        Me._Ref_Component = New EntityRef(Of Ref_Component)()
        ' Both references start empty, so ComponentID and EnterpriseID can be written directly
        ' until a parent is loaded or assigned.
        Me._Enterprise = New EntityRef(Of Enterprise)()
    End Sub

    ''' <summary>
    ''' Not database-generated, so the caller assigns RALVATECComponentID before insert.
    ''' </summary>
    <Column(Storage:="_RALVATECComponentID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property RALVATECComponentID() As Integer
        Get
            Return Me._RALVATECComponentID
        End Get

        Set(ByVal value As Integer)
            If (Me._RALVATECComponentID <> value) Then
                Me.SendPropertyChanging()
                Me._RALVATECComponentID = value
                Me.SendPropertyChanged("RALVATECComponentID")
            End If
        End Set
    End Property

    <Column(Storage:="_EnterpriseID", DbType:="Int NOT NULL")> _
    Public Property EnterpriseID() As Integer
        Get
            Return Me._EnterpriseID
        End Get

        Set(ByVal value As Integer)
            If (Me._EnterpriseID <> value) Then
                ' Same guard as on the ingredient class: the raw key is locked once the Enterprise
                ' reference holds an object.
                If Me._Enterprise.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._EnterpriseID = value
                Me.SendPropertyChanged("EnterpriseID")
            End If
        End Set
    End Property

    <Column(Storage:="_ComponentName", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property ComponentName() As String
        Get
            Return Me._ComponentName
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._ComponentName, value) = False) Then
                Me.SendPropertyChanging()
                Me._ComponentName = value
                Me.SendPropertyChanged("ComponentName")
            End If
        End Set
    End Property

    <Column(Storage:="_ComponentShortName", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property ComponentShortName() As String
        Get
            Return Me._ComponentShortName
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._ComponentShortName, value) = False) Then
                Me.SendPropertyChanging()
                Me._ComponentShortName = value
                Me.SendPropertyChanged("ComponentShortName")
            End If
        End Set
    End Property

    <Column(Storage:="_LabelOutputOrder", DbType:="Int")> _
    Public Property LabelOutputOrder() As System.Nullable(Of Integer)
        Get
            Return Me._LabelOutputOrder
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            ' The comparison goes through Nullable Equals, so Nothing to Nothing raises no events,
            ' while Nothing to a number does.
            If (Me._LabelOutputOrder.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._LabelOutputOrder = value
                Me.SendPropertyChanged("LabelOutputOrder")
            End If
        End Set
    End Property

    <Column(Storage:="_Weighting", DbType:="Int")> _
    Public Property Weighting() As System.Nullable(Of Integer)
        Get
            Return Me._Weighting
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._Weighting.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Weighting = value
                Me.SendPropertyChanged("Weighting")
            End If
        End Set
    End Property

    <Column(Storage:="_IgnoreCompoundAnalysis", DbType:="Bit NOT NULL")> _
    Public Property IgnoreCompoundAnalysis() As Boolean
        Get
            Return Me._IgnoreCompoundAnalysis
        End Get

        Set(ByVal value As Boolean)
            If (Me._IgnoreCompoundAnalysis <> value) Then
                Me.SendPropertyChanging()
                Me._IgnoreCompoundAnalysis = value
                Me.SendPropertyChanged("IgnoreCompoundAnalysis")
            End If
        End Set
    End Property

    <Column(Storage:="_IsPhosphorus", DbType:="Bit NOT NULL")> _
    Public Property IsPhosphorus() As Boolean
        Get
            Return Me._IsPhosphorus
        End Get

        Set(ByVal value As Boolean)
            If (Me._IsPhosphorus <> value) Then
                Me.SendPropertyChanging()
                Me._IsPhosphorus = value
                Me.SendPropertyChanged("IsPhosphorus")
            End If
        End Set
    End Property

    <Column(Storage:="_IsCadmium", DbType:="Bit NOT NULL")> _
    Public Property IsCadmium() As Boolean
        Get
            Return Me._IsCadmium
        End Get

        Set(ByVal value As Boolean)
            If (Me._IsCadmium <> value) Then
                Me.SendPropertyChanging()
                Me._IsCadmium = value
                Me.SendPropertyChanged("IsCadmium")
            End If
        End Set
    End Property

    <Column(Storage:="_ComponentID", DbType:="Int")> _
    Public Property ComponentID() As System.Nullable(Of Integer)
        Get
            Return Me._ComponentID
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._ComponentID.Equals(value) = False) Then
                ' The nullable key is locked in the same way once Ref_Component has a loaded or
                ' assigned value, including changes between Nothing and a number.
                If Me._Ref_Component.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._ComponentID = value
                Me.SendPropertyChanged("ComponentID")
            End If
        End Set
    End Property

    <Column(Storage:="_DefaultTableID", DbType:="Int")> _
    Public Property DefaultTableID() As System.Nullable(Of Integer)
        Get
            Return Me._DefaultTableID
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._DefaultTableID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._DefaultTableID = value
                Me.SendPropertyChanged("DefaultTableID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mapped like the ingredient's UpdateVer: not a version column and excluded from conflict
    ''' checks.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get

        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="RALVATEC_Component_RALVATEC_IngredientComponent", Storage:="_RALVATEC_IngredientComponents", ThisKey:="RALVATECComponentID", OtherKey:="RALVATECComponentID")> _
    Public Property RALVATEC_IngredientComponents() As EntitySet(Of RALVATEC_IngredientComponent)
        Get
            Return Me._RALVATEC_IngredientComponents
        End Get

        Set(ByVal value As EntitySet(Of RALVATEC_IngredientComponent))
            ' Refills the existing set, so the attach and detach handlers below remain wired.
            Me._RALVATEC_IngredientComponents.Assign(value)
        End Set
    End Property

    <Association(Name:="Ref_Component_RALVATEC_Component", Storage:="_Ref_Component", ThisKey:="ComponentID", OtherKey:="ComponentID", IsForeignKey:=True)> _
    Public Property Ref_Component() As Ref_Component
        Get
            Return Me._Ref_Component.Entity
        End Get

        Set(ByVal value As Ref_Component)
            Dim previousValue As Ref_Component = Me._Ref_Component.Entity

            ' As with Enterprise, a first assignment of Nothing still runs because the reference
            ' has not yet been loaded or assigned.
            If ((Object.Equals(previousValue, value) _
                        = False) _
                        OrElse (Me._Ref_Component.HasLoadedOrAssignedValue = False)) Then

                Me.SendPropertyChanging()

                If (Not (previousValue) Is Nothing) Then

                    ' Cleared before the removal so that a callback into this setter with Nothing
                    ' sees no change and stops.
                    Me._Ref_Component.Entity = Nothing
                    previousValue.RALVATEC_Components.Remove(Me)
                End If

                Me._Ref_Component.Entity = value
                If (value Is Nothing) Then

                    ' Here the key is Nullable(Of Integer), so Nothing leaves ComponentID truly
                    ' empty, whereas clearing Enterprise below leaves EnterpriseID at 0.
                    Me._ComponentID = Nothing
                Else
                    ' The row joins the new reference component's collection, and then its key is
                    ' copied from value.ComponentID.
                    value.RALVATEC_Components.Add(Me)
                    Me._ComponentID = value.ComponentID

                End If
                Me.SendPropertyChanged("Ref_Component")
            End If
        End Set
    End Property

    <Association(Name:="Enterprise_RALVATEC_Component", Storage:="_Enterprise", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID", IsForeignKey:=True)> _
    Public Property Enterprise() As Enterprise
        Get
            Return Me._Enterprise.Entity
        End Get

        Set(ByVal value As Enterprise)
            Dim previousValue As Enterprise = Me._Enterprise.Entity

            ' Same rule as Ref_Component: proceed on a different object or on a reference never
            ' yet loaded or assigned.
            If ((Object.Equals(previousValue, value) _
                        = False) _
                        OrElse (Me._Enterprise.HasLoadedOrAssignedValue = False)) Then

                Me.SendPropertyChanging()

                If (Not (previousValue) Is Nothing) Then

                    Me._Enterprise.Entity = Nothing
                    previousValue.RALVATEC_Components.Remove(Me)
                End If

                Me._Enterprise.Entity = value
                If (value Is Nothing) Then

                    ' EnterpriseID is a plain Integer, so Nothing stores 0.
                    Me._EnterpriseID = Nothing
                Else
                    value.RALVATEC_Components.Add(Me)
                    ' The key is copied into the field directly, since the EnterpriseID setter
                    ' would throw now that the reference is assigned.
                    Me._EnterpriseID = value.EnterpriseID

                End If
                Me.SendPropertyChanged("Enterprise")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' The event is raised only when a handler is attached.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then

            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' Each call creates new args carrying the name of the changed property.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then

            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' This keeps the child's RALVATECComponentID in step with the set it was added to.
    ''' </summary>
    Private Sub attach_RALVATEC_IngredientComponents(ByVal entity As RALVATEC_IngredientComponent)
        Me.SendPropertyChanging()
        entity.RALVATEC_Component = Me
    End Sub

    ''' <summary>
    ''' Removal from this set clears the child's RALVATEC_Component reference, after first raising
    ''' this component's changing notification.
    ''' </summary>
    Private Sub detach_RALVATEC_IngredientComponents(ByVal entity As RALVATEC_IngredientComponent)
        Me.SendPropertyChanging()
        entity.RALVATEC_Component = Nothing
    End Sub
End Class
