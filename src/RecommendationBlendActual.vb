' Two LINQ to SQL entity classes map a blend-actual row and the rate rows under it, one class per
' table, through the Table, Column and Association attributes. Each foreign key is held twice: as
' a plain ID field and as an EntityRef to the related entity. The association setters keep the two
' in step and also add or remove the entity from the other side's collection. The parent's
' EntitySet of rates is built with attach and detach callbacks that set each rate's back
' reference, and that rate setter in turn adds the rate to or removes it from the parent's set.
' Every setter raises PropertyChanging before a write and PropertyChanged after it, so a
' DataContext tracking these objects learns of each edit.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


''' <summary>
''' Both notification interfaces are implemented so a DataContext can learn of an edit from the
''' events.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RecommendationBlendActual")> _
Public Class RecommendationBlendActual
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging raise,
    ''' so handlers of that event cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Identity key filled in by the database; on a new object it stays 0 until the insert is
    ''' submitted and the value is read back.
    ''' </summary>
    Private _RecommendationBlendActualID As Integer
    
    Private _RecommendationID As Integer
    
    ''' <summary>
    ''' Nullable, unlike the NOT NULL keys, so a blend-actual row need not point at an
    ''' RALVATEC_Blend; Nothing here means no related row.
    ''' </summary>
    Private _RALVATECBlendID As Nullable(Of Integer)
    
    ''' <summary>
    ''' Also nullable; Nothing means no related OtherBlend row.
    ''' </summary>
    Private _OtherBlendID As Nullable(Of Integer)
    
    Private _ApplicationCommentID As Integer
    
    Private _TimingCommentID As Integer
    
    Private _RALVATECApplicationTypeID As Integer
    
    Private _Sequence As Integer
    
    ''' <summary>
    ''' Row version bytes written by the database and used to detect concurrent updates.
    ''' </summary>
    Private _UpdateVer As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Rate rows whose RecommendationBlendActualID equals this row's key; see the association on
    ''' the property below.
    ''' </summary>
    Private _RecommendationBlendActualRates As EntitySet(Of RecommendationBlendActualRate)
    
    ''' <summary>
    ''' The EntityRef fields hold the related entities; each pairs with one of the ID fields above,
    ''' and the association setters keep both in step.
    ''' </summary>
    Private _ApplicationComment As EntityRef(Of ApplicationComment)
    
    Private _RALVATEC_ApplicationType As EntityRef(Of RALVATEC_ApplicationType)
    
    Private _RALVATEC_Blend As EntityRef(Of RALVATEC_Blend)
    
    Private _OtherBlend As EntityRef(Of OtherBlend)
    
    Private _TimingComment As EntityRef(Of TimingComment)
    
    Private _Recommendation As EntityRef(Of Recommendation)
    
    ''' <summary>
    ''' The rate collection is created with callbacks, so adding a rate to it or removing one also
    ''' rewrites that rate's back reference and foreign key.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The callbacks are bound to this instance, so the set must stay the one created here; the
        ' collection property's setter keeps it by using Assign.
        Me._RecommendationBlendActualRates = New EntitySet(Of RecommendationBlendActualRate)(AddressOf Me.attach_RecommendationBlendActualRates, AddressOf Me.detach_RecommendationBlendActualRates)
        Me._ApplicationComment = New EntityRef(Of ApplicationComment)()
        Me._RALVATEC_ApplicationType = New EntityRef(Of RALVATEC_ApplicationType)()
        Me._RALVATEC_Blend = New EntityRef(Of RALVATEC_Blend)()
        Me._OtherBlend = New EntityRef(Of OtherBlend)()
        Me._TimingComment = New EntityRef(Of TimingComment)()
        Me._Recommendation = New EntityRef(Of Recommendation)()
    End Sub
    
    ''' <summary>
    ''' IsDbGenerated keeps the value out of inserts, and AutoSync.OnInsert reads the new identity
    ''' back into the field after the insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationBlendActualID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RecommendationBlendActualID() As Integer
        Get
            Return Me._RecommendationBlendActualID
        End Get
        Set
            ' Writing the same value is a no-op, so no events fire and the DataContext sees no
            ' change.
            If ((Me._RecommendationBlendActualID = value)  _
                        = false) Then 
                Me.SendPropertyChanging
                Me._RecommendationBlendActualID = value
                Me.SendPropertyChanged("RecommendationBlendActualID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign key to Recommendation. Once that entity has been loaded or assigned, the key may
    ''' only change through the Recommendation property, so the two cannot disagree.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RecommendationID() As Integer
        Get
            Return Me._RecommendationID
        End Get
        Set
            If ((Me._RecommendationID = value)  _
                        = false) Then 
                ' Throws rather than updating the ID, because changing only the number would leave
                ' the loaded Recommendation pointing elsewhere; for example, with Recommendation 5
                ' loaded, setting RecommendationID to 7 fails.
                If Me._Recommendation.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RecommendationID = value
                Me.SendPropertyChanged("RecommendationID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable foreign key to RALVATEC_Blend, guarded like the other keys against changes once the
    ''' entity is loaded or assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECBlendID", DbType:="Int", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RALVATECBlendID() As Nullable(Of Integer)
        Get
            Return Me._RALVATECBlendID
        End Get
        Set
            ' Nullable.Equals treats two Nothing values as equal, so clearing an already empty key
            ' raises no events, while Nothing against 3 counts as a change.
            If (Me._RALVATECBlendID.Equals(value) = false) Then
                If Me._RALVATEC_Blend.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RALVATECBlendID = value
                Me.SendPropertyChanged("RALVATECBlendID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable foreign key to OtherBlend, with the same guard and the same Nothing handling as
    ''' RALVATECBlendID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OtherBlendID", DbType:="Int", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property OtherBlendID() As Nullable(Of Integer)
        Get
            Return Me._OtherBlendID
        End Get
        Set
            If (Me._OtherBlendID.Equals(value) = false) Then
                If Me._OtherBlend.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._OtherBlendID = value
                Me.SendPropertyChanged("OtherBlendID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign key to ApplicationComment; NOT NULL, so there is no Nothing state, only integer
    ''' values.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplicationCommentID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property ApplicationCommentID() As Integer
        Get
            Return Me._ApplicationCommentID
        End Get
        Set
            If ((Me._ApplicationCommentID = value)  _
                        = false) Then 
                If Me._ApplicationComment.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ApplicationCommentID = value
                Me.SendPropertyChanged("ApplicationCommentID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign key to TimingComment, guarded the same way against edits once the related entity is
    ''' known.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TimingCommentID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property TimingCommentID() As Integer
        Get
            Return Me._TimingCommentID
        End Get
        Set
            If ((Me._TimingCommentID = value)  _
                        = false) Then 
                If Me._TimingComment.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._TimingCommentID = value
                Me.SendPropertyChanged("TimingCommentID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign key to RALVATEC_ApplicationType, guarded the same way.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECApplicationTypeID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RALVATECApplicationTypeID() As Integer
        Get
            Return Me._RALVATECApplicationTypeID
        End Get
        Set
            If ((Me._RALVATECApplicationTypeID = value)  _
                        = false) Then 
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
    ''' Plain integer column with no association, so its setter has no foreign key guard.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sequence", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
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
    ''' The database generates this value, and AutoSync.Always refreshes it after both inserts and
    ''' updates. IsVersion makes LINQ to SQL compare it on submit, to find rows changed by someone
    ''' else since they were read.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' The "= false) = true" form amounts to "not equal". Object.Equals also copes with
            ' Nothing on either side, so the first assignment over an empty field counts as a
            ' change.
            If ((Object.Equals(Me._UpdateVer, value) = false)  _
                        = true) Then 
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Parent side of the rate association; no IsForeignKey, because the key column lives on the
    ''' rate table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationBlendActual_RecommendationBlendActualRate", Storage:="_RecommendationBlendActualRates", ThisKey:="RecommendationBlendActualID", OtherKey:="RecommendationBlendActualID")> _
    Public Property RecommendationBlendActualRates() As EntitySet(Of RecommendationBlendActualRate)
        Get
            Return Me._RecommendationBlendActualRates
        End Get
        Set
            ' Assign replaces the contents of the existing set rather than the field itself, so
            ' the attach and detach callbacks wired in the constructor stay in force.
            Me._RecommendationBlendActualRates.Assign(value)
        End Set
    End Property
    
    ''' <summary>
    ''' IsForeignKey marks this side as holding the key, ApplicationCommentID, which the setter
    ''' below keeps in step with the entity.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ApplicationComment_RecommendationBlendActual", Storage:="_ApplicationComment", ThisKey:="ApplicationCommentID", OtherKey:="ApplicationCommentID", IsForeignKey:=true)> _
    Public Property ApplicationComment() As ApplicationComment
        Get
            Return Me._ApplicationComment.Entity
        End Get
        Set
            Dim previousValue As ApplicationComment = Me._ApplicationComment.Entity
            ' The OrElse branch runs the body even when the value is unchanged, if nothing has
            ' been loaded or assigned yet; assigning Nothing to an untouched reference still marks
            ' it assigned and sets the key to 0.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._ApplicationComment.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                ' The reference is cleared before leaving the old entity's collection, so any call
                ' that re-enters this setter during Remove finds no current entity and does
                ' nothing more.
                If (Not (previousValue) Is Nothing) Then 
                    Me._ApplicationComment.Entity = Nothing
                    previousValue.RecommendationBlendActuals.Remove(Me)
                End If
                ' The new entity is stored before joining its collection, so a re-entrant call
                ' from Add finds the values already equal and stops.
                Me._ApplicationComment.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActuals.Add(Me)
                    ' The key is copied from the entity, so a new ApplicationComment whose
                    ' identity has not yet been generated gives 0 here until the insert is done.
                    Me._ApplicationCommentID = value.ApplicationCommentID
                Else
                    ' With no entity, the NOT NULL key falls back to 0 instead of Nothing.
                    Me._ApplicationCommentID = 0
                End If
                Me.SendPropertyChanged("ApplicationComment")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same reference-and-key pattern for RALVATEC_ApplicationType, with a NOT NULL key reset to 0
    ''' when cleared.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_ApplicationType_RecommendationBlendActual", Storage:="_RALVATEC_ApplicationType", ThisKey:="RALVATECApplicationTypeID", OtherKey:="RALVATECApplicationTypeID", IsForeignKey:=true)> _
    Public Property RALVATEC_ApplicationType() As RALVATEC_ApplicationType
        Get
            Return Me._RALVATEC_ApplicationType.Entity
        End Get
        Set
            Dim previousValue As RALVATEC_ApplicationType = Me._RALVATEC_ApplicationType.Entity
            ' The same guard as ApplicationComment: run when the value differs, or when nothing
            ' has been loaded or assigned yet.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._RALVATEC_ApplicationType.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then 
                    Me._RALVATEC_ApplicationType.Entity = Nothing
                    previousValue.RecommendationBlendActuals.Remove(Me)
                End If
                Me._RALVATEC_ApplicationType.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActuals.Add(Me)
                    ' For example, assigning a type whose RALVATECApplicationTypeID is 4 sets this
                    ' row's key to 4 and adds the row to that type's collection.
                    Me._RALVATECApplicationTypeID = value.RALVATECApplicationTypeID
                Else
                    Me._RALVATECApplicationTypeID = 0
                End If
                Me.SendPropertyChanged("RALVATEC_ApplicationType")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Association over the nullable RALVATECBlendID, so clearing it gives a true Nothing key
    ''' rather than 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RecommendationBlendActual", Storage:="_RALVATEC_Blend", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID", IsForeignKey:=true)> _
    Public Property RALVATEC_Blend() As RALVATEC_Blend
        Get
            Return Me._RALVATEC_Blend.Entity
        End Get
        Set
            Dim previousValue As RALVATEC_Blend = Me._RALVATEC_Blend.Entity
            ' The same guard as the other association setters.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._RALVATEC_Blend.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then 
                    Me._RALVATEC_Blend.Entity = Nothing
                    previousValue.RecommendationBlendActuals.Remove(Me)
                End If
                Me._RALVATEC_Blend.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActuals.Add(Me)
                    Me._RALVATECBlendID = value.RALVATECBlendID
                Else
                    ' The nullable key becomes Nothing, which maps to SQL NULL, unlike the NOT
                    ' NULL keys that fall back to 0.
                    Me._RALVATECBlendID = CType(Nothing,Integer?)
                End If
                Me.SendPropertyChanged("RALVATEC_Blend")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Association over the nullable OtherBlendID, built like RALVATEC_Blend.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="OtherBlend_RecommendationBlendActual", Storage:="_OtherBlend", ThisKey:="OtherBlendID", OtherKey:="OtherBlendID", IsForeignKey:=true)> _
    Public Property OtherBlend() As OtherBlend
        Get
            Return Me._OtherBlend.Entity
        End Get
        Set
            Dim previousValue As OtherBlend = Me._OtherBlend.Entity
            ' The same guard as the other association setters.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._OtherBlend.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then 
                    Me._OtherBlend.Entity = Nothing
                    previousValue.RecommendationBlendActuals.Remove(Me)
                End If
                Me._OtherBlend.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActuals.Add(Me)
                    Me._OtherBlendID = value.OtherBlendID
                Else
                    ' Clearing OtherBlend stores Nothing in the nullable key.
                    Me._OtherBlendID = CType(Nothing,Integer?)
                End If
                Me.SendPropertyChanged("OtherBlend")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same pattern for TimingComment over a NOT NULL key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TimingComment_RecommendationBlendActual", Storage:="_TimingComment", ThisKey:="TimingCommentID", OtherKey:="TimingCommentID", IsForeignKey:=true)> _
    Public Property TimingComment() As TimingComment
        Get
            Return Me._TimingComment.Entity
        End Get
        Set
            Dim previousValue As TimingComment = Me._TimingComment.Entity
            ' The same guard as the other association setters.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._TimingComment.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then 
                    Me._TimingComment.Entity = Nothing
                    previousValue.RecommendationBlendActuals.Remove(Me)
                End If
                Me._TimingComment.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActuals.Add(Me)
                    Me._TimingCommentID = value.TimingCommentID
                Else
                    ' With no TimingComment the key falls back to 0.
                    Me._TimingCommentID = 0
                End If
                Me.SendPropertyChanged("TimingComment")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same pattern for the owning Recommendation over RecommendationID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Recommendation_RecommendationBlendActual", Storage:="_Recommendation", ThisKey:="RecommendationID", OtherKey:="RecommendationID", IsForeignKey:=true)> _
    Public Property Recommendation() As Recommendation
        Get
            Return Me._Recommendation.Entity
        End Get
        Set
            Dim previousValue As Recommendation = Me._Recommendation.Entity
            ' The same guard as the other association setters.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Recommendation.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then 
                    Me._Recommendation.Entity = Nothing
                    previousValue.RecommendationBlendActuals.Remove(Me)
                End If
                Me._Recommendation.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActuals.Add(Me)
                    ' Writes the field directly rather than the RecommendationID property, whose
                    ' guard would throw because the reference was just assigned.
                    Me._RecommendationID = value.RecommendationID
                Else
                    Me._RecommendationID = 0
                End If
                Me.SendPropertyChanged("Recommendation")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raises only when there are handlers; the VB-generated PropertyChangingEvent field is Nothing
    ''' when none are attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then 
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' A new args object is built per call, so PropertyChanged, unlike PropertyChanging, carries
    ''' the real property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then 
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' Called by the EntitySet when a rate is added. It reports a change on this parent, then sets
    ''' the rate's back reference, whose setter writes the rate's foreign key from this row's ID.
    ''' </summary>
    Private Sub attach_RecommendationBlendActualRates(ByVal entity As RecommendationBlendActualRate)
        Me.SendPropertyChanging
        ' For example, after an insert gives this row ID 12, adding a rate sets that rate's
        ' RecommendationBlendActualID to 12 through this assignment.
        entity.RecommendationBlendActual = Me
    End Sub
    
    ''' <summary>
    ''' Called when a rate leaves the set. Clearing its back reference makes the rate's setter reset
    ''' its RecommendationBlendActualID to 0.
    ''' </summary>
    Private Sub detach_RecommendationBlendActualRates(ByVal entity As RecommendationBlendActualRate)
        Me.SendPropertyChanging
        entity.RecommendationBlendActual = Nothing
    End Sub
    
End Class

''' <summary>
''' One rate value linked to both a blend-actual row and a RecommendationEvaluation, holding a
''' Selected flag beside it.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RecommendationBlendActualRate")> _
Public Class RecommendationBlendActualRate
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared empty-name args, reused as in the parent class.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Identity key, 0 until the row is inserted.
    ''' </summary>
    Private _RecommendationBlendActualRateID As Integer
    
    Private _RecommendationBlendActualID As Integer
    
    Private _RecommendationEvaluationID As Integer
    
    ''' <summary>
    ''' Maps the SQL Float column, so values are stored as doubles.
    ''' </summary>
    Private _Rate As Double
    
    ''' <summary>
    ''' Row version, refreshed by the database after each insert or update.
    ''' </summary>
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _Selected As Boolean
    
    Private _RecommendationEvaluation As EntityRef(Of RecommendationEvaluation)
    
    ''' <summary>
    ''' Back reference to the parent blend-actual row, kept in step with RecommendationBlendActualID
    ''' and with the parent's rate collection.
    ''' </summary>
    Private _RecommendationBlendActual As EntityRef(Of RecommendationBlendActual)
    
    Public Sub New()
        MyBase.New
        Me._RecommendationEvaluation = New EntityRef(Of RecommendationEvaluation)()
        Me._RecommendationBlendActual = New EntityRef(Of RecommendationBlendActual)()
    End Sub
    
    ''' <summary>
    ''' Generated on insert and read back into the field afterwards.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationBlendActualRateID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RecommendationBlendActualRateID() As Integer
        Get
            Return Me._RecommendationBlendActualRateID
        End Get
        Set
            If ((Me._RecommendationBlendActualRateID = value)  _
                        = false) Then 
                Me.SendPropertyChanging
                Me._RecommendationBlendActualRateID = value
                Me.SendPropertyChanged("RecommendationBlendActualRateID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign key to the parent row. It is locked once the RecommendationBlendActual reference is
    ''' loaded or assigned, so edits must then go through that property.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationBlendActualID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RecommendationBlendActualID() As Integer
        Get
            Return Me._RecommendationBlendActualID
        End Get
        Set
            If ((Me._RecommendationBlendActualID = value)  _
                        = false) Then 
                ' Throws to stop the number and the loaded parent from disagreeing.
                If Me._RecommendationBlendActual.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RecommendationBlendActualID = value
                Me.SendPropertyChanged("RecommendationBlendActualID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign key to RecommendationEvaluation, guarded the same way.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationEvaluationID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property RecommendationEvaluationID() As Integer
        Get
            Return Me._RecommendationEvaluationID
        End Get
        Set
            If ((Me._RecommendationEvaluationID = value)  _
                        = false) Then 
                If Me._RecommendationEvaluation.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RecommendationEvaluationID = value
                Me.SendPropertyChanged("RecommendationEvaluationID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Plain Double column with no association.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rate", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property Rate() As Double
        Get
            Return Me._Rate
        End Get
        Set
            ' Exact floating-point comparison: a change as small as 0.1 to 0.1000001 raises
            ' events, and NaN never equals itself, so assigning NaN always counts as a change.
            If ((Me._Rate = value)  _
                        = false) Then 
                Me.SendPropertyChanging
                Me._Rate = value
                Me.SendPropertyChanged("Rate")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Version column with the same settings as in the parent class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Reads as "not equal", with Object.Equals handling Nothing.
            If ((Object.Equals(Me._UpdateVer, value) = false)  _
                        = true) Then 
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Bit column; a repeated True or False assignment raises no events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Selected", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
    Public Property Selected() As Boolean
        Get
            Return Me._Selected
        End Get
        Set
            If ((Me._Selected = value)  _
                        = false) Then 
                Me.SendPropertyChanging
                Me._Selected = value
                Me.SendPropertyChanged("Selected")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Association to RecommendationEvaluation; the setter moves the rate between evaluations'
    ''' RecommendationBlendActualRates collections and copies the key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationEvaluation_RecommendationBlendActualRate", Storage:="_RecommendationEvaluation", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID", IsForeignKey:=true)> _
    Public Property RecommendationEvaluation() As RecommendationEvaluation
        Get
            Return Me._RecommendationEvaluation.Entity
        End Get
        Set
            Dim previousValue As RecommendationEvaluation = Me._RecommendationEvaluation.Entity
            ' The same guard as the other association setters.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._RecommendationEvaluation.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then 
                    Me._RecommendationEvaluation.Entity = Nothing
                    previousValue.RecommendationBlendActualRates.Remove(Me)
                End If
                Me._RecommendationEvaluation.Entity = value
                If (Not (value) Is Nothing) Then 
                    value.RecommendationBlendActualRates.Add(Me)
                    Me._RecommendationEvaluationID = value.RecommendationEvaluationID
                Else
                    ' With no evaluation the NOT NULL key becomes 0.
                    Me._RecommendationEvaluationID = 0
                End If
                Me.SendPropertyChanged("RecommendationEvaluation")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The child side of the parent's RecommendationBlendActualRates association, through the same
    ''' key pair.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationBlendActual_RecommendationBlendActualRate", Storage:="_RecommendationBlendActual", ThisKey:="RecommendationBlendActualID", OtherKey:="RecommendationBlendActualID", IsForeignKey:=true)> _
    Public Property RecommendationBlendActual() As RecommendationBlendActual
        Get
            Return Me._RecommendationBlendActual.Entity
        End Get
        Set
            Dim previousValue As RecommendationBlendActual = Me._RecommendationBlendActual.Entity
            ' The guard is what ends the round trip with the parent: Add below runs the parent's
            ' attach callback, which sets this property to the same value, and that call stops
            ' here because the values are equal and already assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._RecommendationBlendActual.HasLoadedOrAssignedValue = false)) Then 
                Me.SendPropertyChanging
                ' Removing from the old parent runs its detach callback, which assigns Nothing
                ' here; since the reference was just cleared, that nested call finds nothing to
                ' change.
                If (Not (previousValue) Is Nothing) Then 
                    Me._RecommendationBlendActual.Entity = Nothing
                    previousValue.RecommendationBlendActualRates.Remove(Me)
                End If
                Me._RecommendationBlendActual.Entity = value
                If (Not (value) Is Nothing) Then 
                    ' For example, moving a rate from parent 12 to parent 15 takes it out of 12's
                    ' set, adds it to 15's and sets RecommendationBlendActualID to 15.
                    value.RecommendationBlendActualRates.Add(Me)
                    Me._RecommendationBlendActualID = value.RecommendationBlendActualID
                Else
                    ' Detaching leaves the NOT NULL key at 0.
                    Me._RecommendationBlendActualID = 0
                End If
                Me.SendPropertyChanged("RecommendationBlendActual")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raises only when handlers are attached, with the shared empty-name args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then 
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Builds fresh args carrying the changed property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then 
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
End Class
