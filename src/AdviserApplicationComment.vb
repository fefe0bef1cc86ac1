' Maps one row of dbo.AdviserApplicationComment for LINQ to SQL and links it to its parent
' ApplicationComment. Each mapped property setter returns early on an unchanged value. Otherwise
' it calls SendPropertyChanging before writing the field and SendPropertyChanged after, so
' listeners see every edit with the old value still in place during the first call. The
' ApplicationCommentID column and the ApplicationComment reference hold the same key. Once the
' reference is loaded or assigned, the key can only move through the reference setter, which also
' keeps the parent's AdviserApplicationComments collection in step.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.AdviserApplicationComment")> _
Public Class AdviserApplicationComment
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name serves every changing notification, so
    ''' nothing is allocated per edit, but listeners only learn that the object is about to change,
    ''' not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _AdviserApplicationCommentID As Integer

    Private _ApplicationCommentID As Integer

    Private _DateCreated As Date

    Private _DateModified As Date

    Private _UpdateVer As System.Data.Linq.Binary

    ''' <summary>
    ''' Holder for the parent row; its HasLoadedOrAssignedValue flag decides whether
    ''' ApplicationCommentID may still be set directly.
    ''' </summary>
    Private _ApplicationComment As EntityRef(Of ApplicationComment)

    Public Sub New()
        MyBase.New()
        Me._ApplicationComment = New EntityRef(Of ApplicationComment)
    End Sub

    ''' <summary>
    ''' Identity key generated by the database; AutoSync.OnInsert copies the generated value back
    ''' after an insert, so a new entity reads 0 until then unless something sets it.
    ''' </summary>
    <Column(Storage:="_AdviserApplicationCommentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY",
        IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserApplicationCommentID() As Integer
        Get
            Return Me._AdviserApplicationCommentID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AdviserApplicationCommentID = value) = False) Then
                Me.SendPropertyChanging()
                Me._AdviserApplicationCommentID = value
                Me.SendPropertyChanged("AdviserApplicationCommentID")
            End If
        End Set
    End Property

    <Column(Storage:="_ApplicationCommentID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property ApplicationCommentID() As Integer
        Get
            Return Me._ApplicationCommentID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ApplicationCommentID = value) = False) Then
                ' Once the parent is loaded or assigned, a different raw key would contradict it,
                ' so the change is refused with an exception; writing the same value never reaches
                ' this check because the equality test above skips it.
                If Me._ApplicationComment.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._ApplicationCommentID = value
                Me.SendPropertyChanged("ApplicationCommentID")
            End If
        End Set
    End Property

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
    ''' The database writes the row version and AutoSync.Always reads it back. Every other column is
    ''' UpdateCheck.Never, so this IsVersion column alone drives the optimistic concurrency check on
    ''' update.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Object.Equals copes with Nothing on either side, which a new entity with no version
            ' yet would have.
            If Object.Equals(Me._UpdateVer, value) = False Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="ApplicationComment_AdviserApplicationComment", Storage:="_ApplicationComment",
        ThisKey:="ApplicationCommentID", OtherKey:="ApplicationCommentID", IsForeignKey:=True)>
    Public Property ApplicationComment() As ApplicationComment
        Get
            Return Me._ApplicationComment.Entity
        End Get
        Set(ByVal value As ApplicationComment)
            Dim previousValue As ApplicationComment = Me._ApplicationComment.Entity
            ' Runs when the parent really changes, and also on the first assignment even for an
            ' equal value (for example Nothing on a fresh entity), so the reference becomes marked
            ' as assigned.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._ApplicationComment.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' This side's reference is cleared before the old parent's collection drops this
                ' row, and both happen before the new parent is attached.
                If (Not (previousValue) Is Nothing) Then
                    Me._ApplicationComment.Entity = Nothing
                    previousValue.AdviserApplicationComments.Remove(Me)
                End If
                Me._ApplicationComment.Entity = value
                If (Not (value) Is Nothing) Then
                    value.AdviserApplicationComments.Add(Me)
                    ' The key field is written directly because the ApplicationCommentID setter
                    ' would now throw: a parent with ApplicationCommentID 7 leaves 7 here, and
                    ' Nothing resets the key to 0.
                    Me._ApplicationCommentID = value.ApplicationCommentID
                Else
                    Me._ApplicationCommentID = 0
                End If
                Me.SendPropertyChanged("ApplicationComment")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the event's hidden backing field; with no handler attached
        ' nothing is raised.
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
