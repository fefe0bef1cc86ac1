''' <summary>
''' Row of dbo.Recommendation: one recommendation written by an Adviser, with its blends, its
''' actual blends and its adviser links.
''' </summary>
<Table(Name:="dbo.Recommendation")> _
Public Class Recommendation
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A single shared instance with an empty property name is reused for every PropertyChanging
    ''' raise, so listeners are never told which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _RecommendationID As Integer

    Private _AdviserID As Integer

    ''' <summary>
    ''' Holds the loaded or assigned Adviser. The Adviser setter keeps it in step with _AdviserID.
    ''' </summary>
    Private _Adviser As EntityRef(Of Adviser)

    ''' <summary>
    ''' Each set is built with attach and detach callbacks, so adding or removing a child also moves
    ''' that child's back reference to this row.
    ''' </summary>
    Private _AdviserRecommendations As EntitySet(Of AdviserRecommendation)

    Private _RecommendationBlends As EntitySet(Of RecommendationBlend)

    Private _RecommendationBlendActuals As EntitySet(Of RecommendationBlendActual)

    ''' <summary>
    ''' Every instance starts with empty references and sets, so the association getters never
    ''' return Nothing containers.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._Adviser = New EntityRef(Of Adviser)
        Me._AdviserRecommendations = New EntitySet(Of AdviserRecommendation)(AddressOf Me.attach_AdviserRecommendations, AddressOf Me.detach_AdviserRecommendations)
        Me._RecommendationBlends = New EntitySet(Of RecommendationBlend)(AddressOf Me.attach_RecommendationBlends, AddressOf Me.detach_RecommendationBlends)
        Me._RecommendationBlendActuals = New EntitySet(Of RecommendationBlendActual)(AddressOf Me.attach_RecommendationBlendActuals, AddressOf Me.detach_RecommendationBlendActuals)
    End Sub

    ''' <summary>
    ''' The database identity supplies the key, and AutoSync.OnInsert copies it back after the
    ''' insert. Until SubmitChanges a new row still holds 0.
    ''' </summary>
    <Column(Storage:="_RecommendationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
    Public Property RecommendationID() As Integer
        Get
            Return Me._RecommendationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._RecommendationID = value) = False) Then
                Me.SendPropertyChanging()
                Me._RecommendationID = value
                Me.SendPropertyChanged("RecommendationID")
            End If
        End Set
    End Property

    <Column(Storage:="_AdviserID", DbType:="Int NOT NULL")>
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set(ByVal value As Integer)
            ' Writing the same value is a no-op. A different value is refused once the Adviser
            ' reference has been loaded or assigned, because key and reference would then
            ' disagree, so change the Adviser property instead.
            If ((Me._AdviserID = value) = False) Then
                If Me._Adviser.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property

    <Association(Name:="Adviser_Recommendation", Storage:="_Adviser", ThisKey:="AdviserID", OtherKey:="AdviserID", IsForeignKey:=True)>
    Public Property Adviser() As Adviser
        Get
            Return Me._Adviser.Entity
        End Get
        Set(ByVal value As Adviser)
            Dim previousValue As Adviser = Me._Adviser.Entity
            ' Runs when the Adviser differs, or when the reference was never set. The second case
            ' lets a first assignment of Nothing still mark the reference as assigned.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Adviser.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The reference is cleared before the old Adviser's collection is told. If that
                ' removal calls back into this setter, the nested call sees Nothing on both sides
                ' and returns instead of looping.
                If (Not (previousValue) Is Nothing) Then
                    Me._Adviser.Entity = Nothing
                    previousValue.Recommendations.Remove(Me)
                End If
                Me._Adviser.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Adding to the new Adviser's set may call back here with the same value,
                    ' which the equality check absorbs. The key is copied straight into the field,
                    ' so the AdviserID setter's check and its change event are bypassed.
                    value.Recommendations.Add(Me)
                    Me._AdviserID = value.AdviserID
                Else
                    ' Detaching leaves AdviserID at 0. Submitting it that way writes 0 to the NOT
                    ' NULL column.
                    Me._AdviserID = 0
                End If
                Me.SendPropertyChanged("Adviser")
            End If
        End Set
    End Property

    <Association(Name:="Recommendation_AdviserRecommendation", Storage:="_AdviserRecommendations", ThisKey:="RecommendationID", OtherKey:="RecommendationID")>
    Public Property AdviserRecommendations() As EntitySet(Of AdviserRecommendation)
        Get
            Return Me._AdviserRecommendations
        End Get
        Set(ByVal value As EntitySet(Of AdviserRecommendation))
            ' Assign replaces the contents item by item, so each added or dropped child passes
            ' through the attach or detach callback below.
            Me._AdviserRecommendations.Assign(value)
        End Set
    End Property

    <Association(Name:="Recommendation_RecommendationBlend", Storage:="_RecommendationBlends", ThisKey:="RecommendationID", OtherKey:="RecommendationID")>
    Public Property RecommendationBlends() As EntitySet(Of RecommendationBlend)
        Get
            Return Me._RecommendationBlends
        End Get
        Set(ByVal value As EntitySet(Of RecommendationBlend))
            Me._RecommendationBlends.Assign(value)
        End Set
    End Property

    <Association(Name:="Recommendation_RecommendationBlendActual", Storage:="_RecommendationBlendActuals", ThisKey:="RecommendationID", OtherKey:="RecommendationID")>
    Public Property RecommendationBlendActuals() As EntitySet(Of RecommendationBlendActual)
        Get
            Return Me._RecommendationBlendActuals
        End Get
        Set(ByVal value As EntitySet(Of RecommendationBlendActual))
            Me._RecommendationBlendActuals.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises only when a handler is attached. It fires before each field write, so a change
    ''' tracker can snapshot the old state.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing event, this one carries the property's name in a new args object each
    ''' time.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The changing notice comes before the child's Recommendation is pointed here. The child's
    ''' setter is what updates its RecommendationID.
    ''' </summary>
    Private Sub attach_AdviserRecommendations(ByVal entity As AdviserRecommendation)
        Me.SendPropertyChanging()
        entity.Recommendation = Me
    End Sub

    ''' <summary>
    ''' Clearing the child's back reference leaves its key to be reset by the child's own
    ''' Recommendation setter.
    ''' </summary>
    Private Sub detach_AdviserRecommendations(ByVal entity As AdviserRecommendation)
        Me.SendPropertyChanging()
        entity.Recommendation = Nothing
    End Sub

    ''' <summary>
    ''' Same hand-off as for adviser links: this row is announced as changing, then the blend is
    ''' pointed at it.
    ''' </summary>
    Private Sub attach_RecommendationBlends(ByVal entity As RecommendationBlend)
        Me.SendPropertyChanging()
        entity.Recommendation = Me
    End Sub

    Private Sub detach_RecommendationBlends(ByVal entity As RecommendationBlend)
        Me.SendPropertyChanging()
        entity.Recommendation = Nothing
    End Sub

    ''' <summary>
    ''' Actual blends follow the same attach rule, so a blend added to either set ends up
    ''' referencing this Recommendation.
    ''' </summary>
    Private Sub attach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
        Me.SendPropertyChanging()
        entity.Recommendation = Me
    End Sub

    ''' <summary>
    ''' Removing an actual blend from the set detaches it here and clears its Recommendation.
    ''' </summary>
    Private Sub detach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
        Me.SendPropertyChanging()
        entity.Recommendation = Nothing
    End Sub
End Class
