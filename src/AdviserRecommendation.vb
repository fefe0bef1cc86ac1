' Maps one row of dbo.AdviserRecommendation for LINQ to SQL, linking an Adviser to a
' Recommendation. Scalar properties write straight to their fields and raise changing and changed
' notifications only when the new value differs. The AdviserID and RecommendationID columns each
' mirror an EntityRef reference. The reference setters move this row between the parents'
' AdviserRecommendations collections and copy the parent's key into the field. After a reference
' is loaded or assigned, the matching ID setter throws on any different value, so links must then
' change through the reference properties.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.AdviserRecommendation")> _
Public Class AdviserRecommendation
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One instance with an empty name is shared by every changing notification of every
    ''' AdviserRecommendation, so listeners cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _AdviserRecommendationID As Integer

    Private _AdviserID As Integer

    Private _RecommendationID As Integer

    Private _DateCreated As Date

    Private _DateModified As Date

    Private _UpdateVer As System.Data.Linq.Binary

    Private _Adviser As EntityRef(Of Adviser)

    ''' <summary>
    ''' Both references begin empty in the constructor and are loaded or assigned later; their state
    ''' governs the ID setters below.
    ''' </summary>
    Private _Recommendation As EntityRef(Of Recommendation)

    Public Sub New()
        MyBase.New()
        Me._Adviser = New EntityRef(Of Adviser)
        Me._Recommendation = New EntityRef(Of Recommendation)
    End Sub

    ''' <summary>
    ''' Identity key: the database generates it and AutoSync.OnInsert writes it back after insert,
    ''' so before saving it holds 0 unless set.
    ''' </summary>
    <Column(Storage:="_AdviserRecommendationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY",
        IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserRecommendationID() As Integer
        Get
            Return Me._AdviserRecommendationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AdviserRecommendationID = value) = False) Then
                Me.SendPropertyChanging()
                Me._AdviserRecommendationID = value
                Me.SendPropertyChanged("AdviserRecommendationID")
            End If
        End Set
    End Property

    <Column(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AdviserID = value) = False) Then
                ' AdviserID may be set freely only while no Adviser is loaded or assigned. After
                ' that, a different value throws ForeignKeyReferenceAlreadyHasValueException,
                ' while the same value is a silent no-op because of the check above.
                If Me._Adviser.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property

    <Column(Storage:="_RecommendationID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property RecommendationID() As Integer
        Get
            Return Me._RecommendationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._RecommendationID = value) = False) Then
                ' The same restriction ties RecommendationID to the Recommendation reference.
                If Me._Recommendation.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._RecommendationID = value
                Me.SendPropertyChanged("RecommendationID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Plain DateTime columns: the setters only compare and store, and nothing here fills
    ''' DateCreated or DateModified, so the caller must.
    ''' </summary>
    <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set(ByVal value As Date)
            If (Me._DateCreated = value) = False Then
                Me.SendPropertyChanging()
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If
        End Set
    End Property

    <Column(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property DateModified() As Date
        Get
            Return Me._DateModified
        End Get
        Set(ByVal value As Date)
            If (Me._DateModified = value) = False Then
                Me.SendPropertyChanging()
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rowversion generated by the database and refreshed after every insert and update. Since
    ''' every other column is UpdateCheck.Never, it is the sole basis of the concurrency check on
    ''' update.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If Object.Equals(Me._UpdateVer, value) = False Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="Adviser_AdviserRecommendation", Storage:="_Adviser", ThisKey:="AdviserID",
        OtherKey:="AdviserID", IsForeignKey:=True)>
    Public Property Adviser() As Adviser
        Get
            Return Me._Adviser.Entity
        End Get
        Set(ByVal value As Adviser)
            Dim previousValue As Adviser = Me._Adviser.Entity
            ' Proceeds on a real change, and also on the first assignment of an equal value (such
            ' as Nothing on a new row), so that the reference is recorded as assigned.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Adviser.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The old link is undone before the new one is made: clear the local reference,
                ' drop this row from the old adviser's AdviserRecommendations, then attach.
                If (Not (previousValue) Is Nothing) Then
                    Me._Adviser.Entity = Nothing
                    previousValue.AdviserRecommendations.Remove(Me)
                End If
                Me._Adviser.Entity = value
                If (Not (value) Is Nothing) Then
                    value.AdviserRecommendations.Add(Me)
                    ' The field is written instead of the AdviserID property, which would throw
                    ' once the reference is assigned: adviser 4 yields AdviserID 4, and Nothing
                    ' yields 0.
                    Me._AdviserID = value.AdviserID
                Else
                    Me._AdviserID = 0
                End If
                Me.SendPropertyChanged("Adviser")
            End If
        End Set
    End Property

    <Association(Name:="Recommendation_AdviserRecommendation", Storage:="_Recommendation",
        ThisKey:="RecommendationID", OtherKey:="RecommendationID", IsForeignKey:=True)>
    Public Property Recommendation() As Recommendation
        Get
            Return Me._Recommendation.Entity
        End Get
        Set(ByVal value As Recommendation)
            Dim previousValue As Recommendation = Me._Recommendation.Entity
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Recommendation.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Recommendation.Entity = Nothing
                    previousValue.AdviserRecommendations.Remove(Me)
                End If
                Me._Recommendation.Entity = value
                If (Not (value) Is Nothing) Then
                    value.AdviserRecommendations.Add(Me)
                    ' Switching from recommendation 2 to 9 removes this row from 2's
                    ' AdviserRecommendations, adds it to 9's, and sets RecommendationID to 9.
                    Me._RecommendationID = value.RecommendationID
                Else
                    Me._RecommendationID = 0
                End If
                Me.SendPropertyChanged("Recommendation")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' The hidden event field is tested so nothing is raised without subscribers; both raisers
        ' are Overridable for subclasses.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
