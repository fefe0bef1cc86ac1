''' <summary>
''' Row of dbo.RecommendationSoilMate: a SoilMate recommendation for one LocationSoil at a Location,
''' with its soil texture, the prelogged sample it rests on and the paddocks it covers.
''' </summary>
<Table(Name:="dbo.RecommendationSoilMate")> _
Public Class RecommendationSoilMate
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' This shared args object has an empty property name and is passed on every PropertyChanging
    ''' raise in this class.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' The identity key, filled in from the database after insert and 0 before.
    ''' </summary>
    Private _RecommendationSoilMateID As Integer

    ''' <summary>
    ''' This key and the three that follow each pair with an EntityRef field below. Once a reference
    ''' is in use, its key can be changed only through the reference property.
    ''' </summary>
    Private _LabTestPreloggedID As Integer

    Private _LocationSoilID As Integer

    Private _SoilTextureID As Integer

    Private _LocationID As Integer

    ''' <summary>
    ''' These are the four parent references. Each setter keeps its key field equal to the parent's
    ''' ID, or 0 when the parent is removed.
    ''' </summary>
    Private _LabTestPrelogged As EntityRef(Of LabTestPrelogged)

    Private _LocationSoil As EntityRef(Of LocationSoil)

    Private _Ref_SoilTexture As EntityRef(Of Ref_SoilTexture)

    Private _Location As EntityRef(Of Location)

    ''' <summary>
    ''' Paddock links point back here through RecommendationSoilMateID.
    ''' </summary>
    Private _RecommendationSoilMatePaddocks As EntitySet(Of RecommendationSoilMatePaddock)

    ''' <summary>
    ''' The constructor starts the four references empty and wires the paddock set to its attach and
    ''' detach callbacks, so the callbacks run for every add and remove.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._LabTestPrelogged = New EntityRef(Of LabTestPrelogged)
        Me._LocationSoil = New EntityRef(Of LocationSoil)
        Me._Ref_SoilTexture = New EntityRef(Of Ref_SoilTexture)
        Me._Location = New EntityRef(Of Location)
        Me._RecommendationSoilMatePaddocks = New EntitySet(Of RecommendationSoilMatePaddock)(AddressOf Me.attach_RecommendationSoilMatePaddocks, AddressOf Me.detach_RecommendationSoilMatePaddocks)
    End Sub

    ''' <summary>
    ''' AutoSync.OnInsert reads the generated identity back after insert, so code that needs the ID
    ''' must wait for SubmitChanges.
    ''' </summary>
    <Column(Storage:="_RecommendationSoilMateID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
    Public Property RecommendationSoilMateID() As Integer
        Get
            Return Me._RecommendationSoilMateID
        End Get
        Set(ByVal value As Integer)
            If ((Me._RecommendationSoilMateID = value) = False) Then
                Me.SendPropertyChanging()
                Me._RecommendationSoilMateID = value
                Me.SendPropertyChanged("RecommendationSoilMateID")
            End If
        End Set
    End Property

    <Column(Storage:="_LabTestPreloggedID", DbType:="Int NOT NULL")>
    Public Property LabTestPreloggedID() As Integer
        Get
            Return Me._LabTestPreloggedID
        End Get
        Set(ByVal value As Integer)
            ' For example, moving LabTestPreloggedID from 8 to 9 is accepted while
            ' _LabTestPrelogged is untouched. After the LabTestPrelogged property has been set or
            ' loaded, the change throws.
            If ((Me._LabTestPreloggedID = value) = False) Then
                If Me._LabTestPrelogged.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LabTestPreloggedID = value
                Me.SendPropertyChanged("LabTestPreloggedID")
            End If
        End Set
    End Property

    <Column(Storage:="_LocationSoilID", DbType:="Int NOT NULL")>
    Public Property LocationSoilID() As Integer
        Get
            Return Me._LocationSoilID
        End Get
        Set(ByVal value As Integer)
            ' LocationSoilID is guarded only by _LocationSoil, independent of the other three
            ' keys.
            If ((Me._LocationSoilID = value) = False) Then
                If Me._LocationSoil.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LocationSoilID = value
                Me.SendPropertyChanged("LocationSoilID")
            End If
        End Set
    End Property

    <Column(Storage:="_SoilTextureID", DbType:="Int NOT NULL")>
    Public Property SoilTextureID() As Integer
        Get
            Return Me._SoilTextureID
        End Get
        Set(ByVal value As Integer)
            ' The column is SoilTextureID, but the guarding reference is _Ref_SoilTexture.
            If ((Me._SoilTextureID = value) = False) Then
                If Me._Ref_SoilTexture.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._SoilTextureID = value
                Me.SendPropertyChanged("SoilTextureID")
            End If
        End Set
    End Property

    <Column(Storage:="_LocationID", DbType:="Int NOT NULL")>
    Public Property LocationID() As Integer
        Get
            Return Me._LocationID
        End Get
        Set(ByVal value As Integer)
            ' This key is locked by _Location once that reference has been loaded or assigned.
            If ((Me._LocationID = value) = False) Then
                If Me._Location.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LocationID = value
                Me.SendPropertyChanged("LocationID")
            End If
        End Set
    End Property

    <Association(Name:="LabTestPrelogged_RecommendationSoilMate", Storage:="_LabTestPrelogged", ThisKey:="LabTestPreloggedID", OtherKey:="LabTestPreloggedID", IsForeignKey:=True)>
    Public Property LabTestPrelogged() As LabTestPrelogged
        Get
            Return Me._LabTestPrelogged.Entity
        End Get
        Set(ByVal value As LabTestPrelogged)
            Dim previousValue As LabTestPrelogged = Me._LabTestPrelogged.Entity
            ' The condition is false only when the same prelogged sample is set again on an
            ' already-assigned reference. Any other case, including the first assignment of
            ' Nothing, continues.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._LabTestPrelogged.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The old sample is unhooked after the field is cleared. A callback from its
                ' Remove then finds Nothing in place and ends without recursion.
                If (Not (previousValue) Is Nothing) Then
                    Me._LabTestPrelogged.Entity = Nothing
                    previousValue.RecommendationSoilMates.Remove(Me)
                End If
                Me._LabTestPrelogged.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationSoilMates.Add(Me)
                    ' With a prelogged sample whose ID is 21, _LabTestPreloggedID becomes 21
                    ' without passing through its guarded setter. Only LabTestPrelogged is
                    ' announced.
                    Me._LabTestPreloggedID = value.LabTestPreloggedID
                Else
                    ' Clearing the link resets the key to 0.
                    Me._LabTestPreloggedID = 0
                End If
                Me.SendPropertyChanged("LabTestPrelogged")
            End If
        End Set
    End Property

    <Association(Name:="LocationSoil_RecommendationSoilMate", Storage:="_LocationSoil", ThisKey:="LocationSoilID", OtherKey:="LocationSoilID", IsForeignKey:=True)>
    Public Property LocationSoil() As LocationSoil
        Get
            Return Me._LocationSoil.Entity
        End Get
        Set(ByVal value As LocationSoil)
            Dim previousValue As LocationSoil = Me._LocationSoil.Entity
            ' Same sequence for the soil: old collection first, then the stored entity, then the
            ' new collection and key.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._LocationSoil.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._LocationSoil.Entity = Nothing
                    previousValue.RecommendationSoilMates.Remove(Me)
                End If
                Me._LocationSoil.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationSoilMates.Add(Me)
                    ' If the LocationSoil is not yet submitted, its ID may still be 0 when copied
                    ' here.
                    Me._LocationSoilID = value.LocationSoilID
                Else
                    Me._LocationSoilID = 0
                End If
                Me.SendPropertyChanged("LocationSoil")
            End If
        End Set
    End Property

    <Association(Name:="Ref_SoilTexture_RecommendationSoilMate", Storage:="_Ref_SoilTexture", ThisKey:="SoilTextureID", OtherKey:="SoilTextureID", IsForeignKey:=True)>
    Public Property Ref_SoilTexture() As Ref_SoilTexture
        Get
            Return Me._Ref_SoilTexture.Entity
        End Get
        Set(ByVal value As Ref_SoilTexture)
            Dim previousValue As Ref_SoilTexture = Me._Ref_SoilTexture.Entity
            ' Reassigning the same texture to an already-assigned reference raises no events and
            ' changes nothing.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Ref_SoilTexture.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_SoilTexture.Entity = Nothing
                    previousValue.RecommendationSoilMates.Remove(Me)
                End If
                Me._Ref_SoilTexture.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationSoilMates.Add(Me)
                    ' The key field follows the texture's SoilTextureID, and the change is
                    ' reported under Ref_SoilTexture.
                    Me._SoilTextureID = value.SoilTextureID
                Else
                    Me._SoilTextureID = 0
                End If
                Me.SendPropertyChanged("Ref_SoilTexture")
            End If
        End Set
    End Property

    <Association(Name:="Location_RecommendationSoilMate", Storage:="_Location", ThisKey:="LocationID", OtherKey:="LocationID", IsForeignKey:=True)>
    Public Property Location() As Location
        Get
            Return Me._Location.Entity
        End Get
        Set(ByVal value As Location)
            Dim previousValue As Location = Me._Location.Entity
            ' The Location reference follows the same rule: it proceeds on a real change or on a
            ' first assignment.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Location.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Location.Entity = Nothing
                    previousValue.RecommendationSoilMates.Remove(Me)
                End If
                Me._Location.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationSoilMates.Add(Me)
                    ' The key is copied directly, so PropertyChanged is raised for Location but
                    ' not for LocationID.
                    Me._LocationID = value.LocationID
                Else
                    Me._LocationID = 0
                End If
                Me.SendPropertyChanged("Location")
            End If
        End Set
    End Property

    <Association(Name:="RecommendationSoilMate_RecommendationSoilMatePaddock", Storage:="_RecommendationSoilMatePaddocks", ThisKey:="RecommendationSoilMateID", OtherKey:="RecommendationSoilMateID")>
    Public Property RecommendationSoilMatePaddocks() As EntitySet(Of RecommendationSoilMatePaddock)
        Get
            Return Me._RecommendationSoilMatePaddocks
        End Get
        Set(ByVal value As EntitySet(Of RecommendationSoilMatePaddock))
            ' Assign routes each added or removed paddock link through the callbacks below.
            Me._RecommendationSoilMatePaddocks.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises only when a handler exists, and always with the shared empty-name args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Each raise builds new args carrying the given property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' This row is reported as changing before the paddock link is pointed at it. The link's setter
    ''' then sets its RecommendationSoilMateID.
    ''' </summary>
    Private Sub attach_RecommendationSoilMatePaddocks(ByVal entity As RecommendationSoilMatePaddock)
        Me.SendPropertyChanging()
        entity.RecommendationSoilMate = Me
    End Sub

    ''' <summary>
    ''' A paddock link removed from the set has its RecommendationSoilMate cleared by this callback.
    ''' </summary>
    Private Sub detach_RecommendationSoilMatePaddocks(ByVal entity As RecommendationSoilMatePaddock)
        Me.SendPropertyChanging()
        entity.RecommendationSoilMate = Nothing
    End Sub
End Class
