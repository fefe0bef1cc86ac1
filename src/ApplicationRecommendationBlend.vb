' Maps the dbo.RecommendationBlend and dbo.RecommendationBlendRate tables to LINQ to SQL entity
' classes, with Column and Association attributes telling the DataContext how each property maps.
' Each setter raises PropertyChanging before it writes and PropertyChanged after, and only when
' the value really differs, so a listening change tracker sees every real edit and no false ones.
' Foreign-key ID setters refuse a change once their association holds an entity, so the key can
' then only move through the association property. Association setters keep both sides in step:
' they leave the old parent's collection, join the new one, and copy the parent's key into the
' local ID field. A blend owns its rate rows through an EntitySet whose add/remove callbacks set
' each rate's RecommendationBlend property, which in turn sets that rate's RecommendationBlendID.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' Entity for one dbo.RecommendationBlend row: scalar columns, seven parent references held in
''' EntityRef fields, and the collection of RecommendationBlendRate child rows.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RecommendationBlend")>  _
Public Class RecommendationBlend
    Implements INotifyPropertyChanging
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging raise in this
    ''' class, so no allocation happens per change; listeners learn that something is changing but
    ''' not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _RecommendationBlendID As Integer

    Private _RecommendationID As Integer

    ''' <summary>
    ''' Nullable because the column type is plain "Int", which allows NULL; this one field is the
    ''' key for both the RALVATEC_Blend and the RALVATEC_BlendIngredient associations.
    ''' </summary>
    Private _RALVATECBlendID As System.Nullable(Of Integer)

    Private _OtherBlendID As System.Nullable(Of Integer)

    Private _ApplicationCommentID As Integer

    Private _TimingCommentID As Integer

    Private _RALVATECApplicationTypeID As Integer

    Private _Sequence As Integer

    ''' <summary>
    ''' Row version bytes set by the server; the column attribute below marks this as the
    ''' concurrency token.
    ''' </summary>
    Private _UpdateVer As System.Data.Linq.Binary

    Private _Sugar_CropCycleID As System.Nullable(Of Integer)

    ''' <summary>
    ''' Children whose RecommendationBlendID points at this row; created once in the constructor
    ''' with callbacks that rewire each child as it is added or removed.
    ''' </summary>
    Private _RecommendationBlendRates As EntitySet(Of RecommendationBlendRate)

    ''' <summary>
    ''' Each EntityRef holds a parent entity once it is loaded or assigned; its
    ''' HasLoadedOrAssignedValue flag is what locks the matching ID property.
    ''' </summary>
    Private _ApplicationComment As EntityRef(Of ApplicationComment)

    Private _OtherBlend As EntityRef(Of OtherBlend)

    Private _Recommendation As EntityRef(Of Recommendation)

    Private _TimingComment As EntityRef(Of TimingComment)

    Private _RALVATEC_Blend As EntityRef(Of RALVATEC_Blend)

    Private _RALVATEC_BlendIngredient As EntityRef(Of RALVATEC_BlendIngredient)

    Private _RALVATEC_ApplicationType As EntityRef(Of RALVATEC_ApplicationType)

    Public Sub New()
        MyBase.New
        ' Passing attach/detach delegates means that Add or Remove on the set, including those
        ' done inside the rate's own setter, sets the rate's back reference and raises this
        ' blend's changing event.
        Me._RecommendationBlendRates = New EntitySet(Of RecommendationBlendRate)(AddressOf Me.attach_RecommendationBlendRates, AddressOf Me.detach_RecommendationBlendRates)
        Me._ApplicationComment = New EntityRef(Of ApplicationComment)()
        Me._OtherBlend = New EntityRef(Of OtherBlend)()
        Me._Recommendation = New EntityRef(Of Recommendation)()
        Me._TimingComment = New EntityRef(Of TimingComment)()
        Me._RALVATEC_Blend = New EntityRef(Of RALVATEC_Blend)()
        Me._RALVATEC_BlendIngredient = New EntityRef(Of RALVATEC_BlendIngredient)()
        ' Every reference starts with HasLoadedOrAssignedValue False, so on a new object the ID
        ' properties can be set directly until an association is assigned.
        Me._RALVATEC_ApplicationType = New EntityRef(Of RALVATEC_ApplicationType)()
    End Sub

    ''' <summary>
    ''' IsDbGenerated keeps this identity column out of inserts, and AutoSync.OnInsert reads the
    ''' generated value back into the field once the row is inserted; UpdateCheck.Never leaves it
    ''' out of concurrency checks, which UpdateVer handles.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationBlendID", AutoSync:=AutoSync.OnInsert, DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationBlendID() As Integer
        Get
            Return Me._RecommendationBlendID
        End Get
        Set
            ' The equality guard means assigning the current value raises no events, so the
            ' tracker does not count an unchanged entity as modified.
            If ((Me._RecommendationBlendID = value)  _
                        = false) Then 
                Me.SendPropertyChanging
                Me._RecommendationBlendID = value
                Me.SendPropertyChanged("RecommendationBlendID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationID", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationID() As Integer
        Get
            Return Me._RecommendationID
        End Get
        Set
            If ((Me._RecommendationID = value)  _
                        = false) Then 
                ' Once Recommendation has been loaded or assigned, a different ID throws
                ' ForeignKeyReferenceAlreadyHasValueException; e.g. after Recommendation is set to
                ' one with ID 12, assigning 13 throws while assigning 12 is a no-op because the
                ' equality check runs first.
                If (Me._Recommendation.HasLoadedOrAssignedValue = true) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._RecommendationID = value
                Me.SendPropertyChanged("RecommendationID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECBlendID", DBType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RALVATECBlendID() As System.Nullable(Of Integer)
        Get
            Return Me._RALVATECBlendID
        End Get
        Set
            ' Nullable Equals treats two Nothing values as equal, so moving from NULL to NULL
            ' raises no events and skips the lock check.
            If (Me._RALVATECBlendID.Equals(value) = false) Then 
                ' RALVATECBlendID is the key column for two associations, RALVATEC_Blend and
                ' RALVATEC_BlendIngredient, so it is locked once either of them holds an entity.
                If ((Me._RALVATEC_Blend.HasLoadedOrAssignedValue = true)  _
                            OrElse (Me._RALVATEC_BlendIngredient.HasLoadedOrAssignedValue = true)) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._RALVATECBlendID = value
                Me.SendPropertyChanged("RALVATECBlendID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OtherBlendID", DBType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property OtherBlendID() As System.Nullable(Of Integer)
        Get
            Return Me._OtherBlendID
        End Get
        Set
            If (Me._OtherBlendID.Equals(value) = false) Then 
                ' Same lock as RecommendationID, against the OtherBlend reference.
                If (Me._OtherBlend.HasLoadedOrAssignedValue = true) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._OtherBlendID = value
                Me.SendPropertyChanged("OtherBlendID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplicationCommentID", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property ApplicationCommentID() As Integer
        Get
            Return Me._ApplicationCommentID
        End Get
        Set
            If ((Me._ApplicationCommentID = value)  _
                        = false) Then 
                ' The same lock applies here: with ApplicationComment assigned, only that property
                ' may change this key.
                If (Me._ApplicationComment.HasLoadedOrAssignedValue = true) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ApplicationCommentID = value
                Me.SendPropertyChanged("ApplicationCommentID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TimingCommentID", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property TimingCommentID() As Integer
        Get
            Return Me._TimingCommentID
        End Get
        Set
            If ((Me._TimingCommentID = value)  _
                        = false) Then 
                If (Me._TimingComment.HasLoadedOrAssignedValue = true) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._TimingCommentID = value
                Me.SendPropertyChanged("TimingCommentID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECApplicationTypeID", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RALVATECApplicationTypeID() As Integer
        Get
            Return Me._RALVATECApplicationTypeID
        End Get
        Set
            If ((Me._RALVATECApplicationTypeID = value)  _
                        = false) Then 
                If (Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue = true) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._RALVATECApplicationTypeID = value
                Me.SendPropertyChanged("RALVATECApplicationTypeID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sequence has no association, so any Integer is accepted without a lock check; this class
    ''' places no range on it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sequence", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Sequence() As Integer
        Get
            Return Me._Sequence
        End Get
        Set
            If ((Me._Sequence = value)  _
                        = false) Then 
                Me.SendPropertyChanging
                Me._Sequence = value
                Me.SendPropertyChanged("Sequence")
            End If
        End Set
    End Property

    ''' <summary>
    ''' AutoSync.Always reloads the server's new row version after each insert and update, and
    ''' IsVersion makes the DataContext compare it on update and delete to detect concurrent edits.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DBType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Object.Equals copes with Nothing on either side before it defers to Binary's own
            ' comparison, so a freshly created entity with no version yet is handled.
            If (Object.Equals(Me._UpdateVer, value) = false) Then 
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No association uses this column, so unlike the other ID properties it is never locked.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sugar_CropCycleID", DBType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Sugar_CropCycleID() As System.Nullable(Of Integer)
        Get
            Return Me._Sugar_CropCycleID
        End Get
        Set
            If (Me._Sugar_CropCycleID.Equals(value) = false) Then 
                Me.SendPropertyChanging
                Me._Sugar_CropCycleID = value
                Me.SendPropertyChanged("Sugar_CropCycleID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' One-to-many side of the link; the RecommendationBlendRate class declares the same
    ''' association name with IsForeignKey, so it owns the key column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationBlend_RecommendationBlendRate", Storage:="_RecommendationBlendRates", ThisKey:="RecommendationBlendID", OtherKey:="RecommendationBlendID")>  _
    Public Property RecommendationBlendRates() As EntitySet(Of RecommendationBlendRate)
        Get
            Return Me._RecommendationBlendRates
        End Get
        Set
            ' Assign copies the given rows into the existing set rather than replacing the field,
            ' so the attach/detach callbacks wired in the constructor keep firing.
            Me._RecommendationBlendRates.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ApplicationComment_RecommendationBlend", Storage:="_ApplicationComment", ThisKey:="ApplicationCommentID", OtherKey:="ApplicationCommentID", IsForeignKey:=true)>  _
    Public Property ApplicationComment() As ApplicationComment
        Get
            Return Me._ApplicationComment.Entity
        End Get
        Set
            ' Reading Entity first gives the old parent to detach; both ends of the link must be
            ' updated in the same call.
            Dim previousValue As ApplicationComment = Me._ApplicationComment.Entity
            ' The second test lets a first assignment go through even when it matches the current
            ' value; e.g. setting Nothing on a new object still marks the reference as assigned
            ' and sets ApplicationCommentID to 0.
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._ApplicationComment.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    ' The reference is cleared before leaving the old parent's collection, so any
                    ' call back into this setter with Nothing finds old and new equal and the
                    ' reference already assigned, and returns at once.
                    Me._ApplicationComment.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._ApplicationComment.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    ' The reference is set before joining the new parent's collection, so a
                    ' callback into this setter with the same entity is also a no-op instead of
                    ' recursing.
                    value.RecommendationBlends.Add(Me)
                    Me._ApplicationCommentID = value.ApplicationCommentID
                Else
                    ' Nothing converted to Integer is 0, so clearing this association writes 0,
                    ' not NULL, into the NOT NULL key column.
                    Me._ApplicationCommentID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("ApplicationComment")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="OtherBlend_RecommendationBlend", Storage:="_OtherBlend", ThisKey:="OtherBlendID", OtherKey:="OtherBlendID", IsForeignKey:=true)>  _
    Public Property OtherBlend() As OtherBlend
        Get
            Return Me._OtherBlend.Entity
        End Get
        Set
            Dim previousValue As OtherBlend = Me._OtherBlend.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._OtherBlend.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._OtherBlend.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._OtherBlend.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlends.Add(Me)
                    Me._OtherBlendID = value.OtherBlendID
                Else
                    ' Here the key is Nullable, so clearing OtherBlend makes OtherBlendID NULL.
                    Me._OtherBlendID = CType(Nothing, System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("OtherBlend")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Recommendation_RecommendationBlend", Storage:="_Recommendation", ThisKey:="RecommendationID", OtherKey:="RecommendationID", IsForeignKey:=true)>  _
    Public Property Recommendation() As Recommendation
        Get
            Return Me._Recommendation.Entity
        End Get
        Set
            ' Same two-sided update as ApplicationComment, here for the owning Recommendation and
            ' its RecommendationBlends collection.
            Dim previousValue As Recommendation = Me._Recommendation.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._Recommendation.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._Recommendation.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._Recommendation.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlends.Add(Me)
                    Me._RecommendationID = value.RecommendationID
                Else
                    ' As with the other NOT NULL keys, clearing Recommendation leaves
                    ' RecommendationID at 0.
                    Me._RecommendationID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Recommendation")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TimingComment_RecommendationBlend", Storage:="_TimingComment", ThisKey:="TimingCommentID", OtherKey:="TimingCommentID", IsForeignKey:=true)>  _
    Public Property TimingComment() As TimingComment
        Get
            Return Me._TimingComment.Entity
        End Get
        Set
            ' Same pattern for TimingComment; its key is NOT NULL, so clearing the association
            ' sets TimingCommentID to 0.
            Dim previousValue As TimingComment = Me._TimingComment.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._TimingComment.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._TimingComment.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._TimingComment.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlends.Add(Me)
                    Me._TimingCommentID = value.TimingCommentID
                Else
                    Me._TimingCommentID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("TimingComment")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RecommendationBlend", Storage:="_RALVATEC_Blend", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID", IsForeignKey:=true)>  _
    Public Property RALVATEC_Blend() As RALVATEC_Blend
        Get
            Return Me._RALVATEC_Blend.Entity
        End Get
        Set
            ' This reference and RALVATEC_BlendIngredient are tracked apart, but both write
            ' _RALVATECBlendID.
            Dim previousValue As RALVATEC_Blend = Me._RALVATEC_Blend.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._RALVATEC_Blend.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._RALVATEC_Blend.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._RALVATEC_Blend.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlends.Add(Me)
                    ' RALVATEC_BlendIngredient's setter writes this same field. With RALVATEC_Blend set to a
                    ' blend with ID 5 and then RALVATEC_BlendIngredient set to one with ID 7,
                    ' RALVATECBlendID ends up as 7.
                    Me._RALVATECBlendID = value.RALVATECBlendID
                Else
                    ' Clearing this association sets the shared key to NULL even when
                    ' RALVATEC_BlendIngredient still holds an entity.
                    Me._RALVATECBlendID = CType(Nothing, System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("RALVATEC_Blend")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This association shares the RALVATECBlendID key column with RALVATEC_Blend.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_BlendIngredient_RecommendationBlend", Storage:="_RALVATEC_BlendIngredient", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendIngredientID", IsForeignKey:=true)>  _
    Public Property RALVATEC_BlendIngredient() As RALVATEC_BlendIngredient
        Get
            Return Me._RALVATEC_BlendIngredient.Entity
        End Get
        Set
            ' Same two-sided update as RALVATEC_Blend, but on the RALVATEC_BlendIngredient
            ' reference.
            Dim previousValue As RALVATEC_BlendIngredient = Me._RALVATEC_BlendIngredient.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._RALVATEC_BlendIngredient.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._RALVATEC_BlendIngredient.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._RALVATEC_BlendIngredient.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlends.Add(Me)
                    ' The key is copied from the ingredient's RALVATECBlendIngredientID, matching
                    ' the OtherKey named in the attribute above.
                    Me._RALVATECBlendID = value.RALVATECBlendIngredientID
                Else
                    Me._RALVATECBlendID = CType(Nothing, System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("RALVATEC_BlendIngredient")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_RecommendationBlend", Storage:="_RALVATEC_ApplicationType", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID", IsForeignKey:=true)>  _
    Public Property RALVATEC_ApplicationType() As RALVATEC_ApplicationType
        Get
            Return Me._RALVATEC_ApplicationType.Entity
        End Get
        Set
            ' Same pattern for RALVATEC_ApplicationType; clearing it sets the NOT NULL key to 0.
            Dim previousValue As RALVATEC_ApplicationType = Me._RALVATEC_ApplicationType.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._RALVATEC_ApplicationType.Entity = Nothing
                    previousValue.RecommendationBlends.Remove(Me)
                End If
                Me._RALVATEC_ApplicationType.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlends.Add(Me)
                    Me._RALVATECApplicationTypeID = value.RALVATECApplicationTypeID
                Else
                    Me._RALVATECApplicationTypeID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("RALVATEC_ApplicationType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raised with the shared empty-name args before any property or association changes.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChangingEvent is the backing delegate VB creates for the event; checking it skips
    ''' the raise when no one is subscribed. Overridable so subclasses can add behaviour around the
    ''' notice.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing notice, a new args object carrying the property or association name is
    ''' allocated on each call.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Called by the EntitySet when a rate is added; setting the rate's RecommendationBlend to this
    ''' blend also copies this blend's RecommendationBlendID into the rate.
    ''' </summary>
    Private Sub attach_RecommendationBlendRates(ByVal entity As RecommendationBlendRate)
        Me.SendPropertyChanging()
        entity.RecommendationBlend = Me
    End Sub

    ''' <summary>
    ''' Called when a rate is removed from the set; through the rate's setter this leaves that
    ''' rate's RecommendationBlendID at 0.
    ''' </summary>
    Private Sub detach_RecommendationBlendRates(ByVal entity As RecommendationBlendRate)
        Me.SendPropertyChanging()
        entity.RecommendationBlend = Nothing
    End Sub
End Class

''' <summary>
''' Entity for one dbo.RecommendationBlendRate row: a rate and selection flag tying one
''' RecommendationBlend to one RecommendationEvaluation.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RecommendationBlendRate")>  _
Public Class RecommendationBlendRate
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Same shared empty-name args as in RecommendationBlend, reused for every changing notice of
    ''' this class.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _RecommendationBlendRateID As Integer

    Private _RecommendationBlendID As Integer

    Private _RecommendationEvaluationID As Integer

    ''' <summary>
    ''' Maps a SQL Float, which matches a .NET Double.
    ''' </summary>
    Private _Rate As Double

    Private _UpdateVer As System.Data.Linq.Binary

    Private _Selected As Boolean

    ''' <summary>
    ''' Parent references; each locks its matching ID property once it holds a value.
    ''' </summary>
    Private _RecommendationBlend As EntityRef(Of RecommendationBlend)

    Private _RecommendationEvaluation As EntityRef(Of RecommendationEvaluation)

    Public Sub New()
        MyBase.New
        Me._RecommendationBlend = New EntityRef(Of RecommendationBlend)()
        Me._RecommendationEvaluation = New EntityRef(Of RecommendationEvaluation)()
    End Sub

    ''' <summary>
    ''' Server-generated identity, read back after insert in the same way as RecommendationBlendID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationBlendRateID", AutoSync:=AutoSync.OnInsert, DBType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationBlendRateID() As Integer
        Get
            Return Me._RecommendationBlendRateID
        End Get
        Set
            If ((Me._RecommendationBlendRateID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._RecommendationBlendRateID = value
                Me.SendPropertyChanged("RecommendationBlendRateID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationBlendID", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationBlendID() As Integer
        Get
            Return Me._RecommendationBlendID
        End Get
        Set
            If ((Me._RecommendationBlendID = value) _
                        = False) Then
                ' Once RecommendationBlend is loaded or assigned, the ID can change only by
                ' assigning a different blend.
                If (Me._RecommendationBlend.HasLoadedOrAssignedValue = True) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._RecommendationBlendID = value
                Me.SendPropertyChanged("RecommendationBlendID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationEvaluationID", DBType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationEvaluationID() As Integer
        Get
            Return Me._RecommendationEvaluationID
        End Get
        Set
            If ((Me._RecommendationEvaluationID = value) _
                        = False) Then
                ' Same lock against the RecommendationEvaluation reference.
                If (Me._RecommendationEvaluation.HasLoadedOrAssignedValue = True) Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._RecommendationEvaluationID = value
                Me.SendPropertyChanged("RecommendationEvaluationID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rate", DBType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Rate() As Double
        Get
            Return Me._Rate
        End Get
        Set
            ' Exact Double comparison: 0.1 + 0.2 differs from 0.3, so it counts as a change, and
            ' NaN never equals itself, so assigning NaN raises events every time.
            If ((Me._Rate = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Rate = value
                Me.SendPropertyChanged("Rate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DBType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Object.Equals handles a Nothing version on a new entity before the server has given
            ' one.
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Selected", DBType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Selected() As Boolean
        Get
            Return Me._Selected
        End Get
        Set
            ' Plain Bit column with no association, so it is never locked.
            If ((Me._Selected = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Selected = value
                Me.SendPropertyChanged("Selected")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationBlend_RecommendationBlendRate", Storage:="_RecommendationBlend", ThisKey:="RecommendationBlendID", OtherKey:="RecommendationBlendID", IsForeignKey:=true)>  _
    Public Property RecommendationBlend() As RecommendationBlend
        Get
            Return Me._RecommendationBlend.Entity
        End Get
        Set
            ' Trace: rate.RecommendationBlend = b (ID 4) sets the reference and then calls
            ' b.RecommendationBlendRates.Add, whose attach callback sets rate.RecommendationBlend
            ' = b again; that inner call finds the values equal and the reference assigned, so it
            ' returns, and the outer call then sets RecommendationBlendID to 4.
            Dim previousValue As RecommendationBlend = Me._RecommendationBlend.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._RecommendationBlend.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    ' Clearing first matters here: Remove fires the old blend's detach callback,
                    ' which assigns Nothing back into this setter, and the cleared reference makes
                    ' that call a no-op.
                    Me._RecommendationBlend.Entity = Nothing
                    previousValue.RecommendationBlendRates.Remove(Me)
                End If
                Me._RecommendationBlend.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlendRates.Add(Me)
                    Me._RecommendationBlendID = value.RecommendationBlendID
                Else
                    ' After removal or clearing, the NOT NULL key is 0 until another blend is
                    ' assigned.
                    Me._RecommendationBlendID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("RecommendationBlend")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationEvaluation_RecommendationBlendRate", Storage:="_RecommendationEvaluation", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID", IsForeignKey:=true)>  _
    Public Property RecommendationEvaluation() As RecommendationEvaluation
        Get
            Return Me._RecommendationEvaluation.Entity
        End Get
        Set
            ' Same two-sided update for the evaluation side, keeping RecommendationEvaluationID in
            ' step with the referenced evaluation.
            Dim previousValue As RecommendationEvaluation = Me._RecommendationEvaluation.Entity
            If ((Object.Equals(previousValue, value) = False) _
                OrElse (Me._RecommendationEvaluation.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((Not (previousValue) Is Nothing) _
                    = True) Then
                    Me._RecommendationEvaluation.Entity = Nothing
                    previousValue.RecommendationBlendRates.Remove(Me)
                End If
                Me._RecommendationEvaluation.Entity = value
                If ((Not (value) Is Nothing) _
                    = True) Then
                    value.RecommendationBlendRates.Add(Me)
                    Me._RecommendationEvaluationID = value.RecommendationEvaluationID
                Else
                    Me._RecommendationEvaluationID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("RecommendationEvaluation")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Skips the raise when nothing is subscribed; otherwise passes the shared empty-name args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Sends the changed property's name with fresh args on each call.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
