' Maps rows of dbo.TimingComment to LINQ to SQL entities, and is compiled only when Config is not
' "Samples". Each setter brackets a real change with PropertyChanging and PropertyChanged, so a
' DataContext can track edits. Three EntitySet collections hold rows keyed on TimingCommentID, and
' an EntityRef holds the owning Adviser reached through AdviserID. The database supplies both the
' identity key and the rowversion, so both are filled in after a submit rather than by callers.
' Every column opts out of update checks, which leaves concurrency detection to the rowversion
' column.
#If Config <> "Samples" Then
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.ComponentModel


<Table(Name:="dbo.TimingComment")> _
Public Class TimingComment
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A single shared argument object with an empty name serves every PropertyChanging call,
    ''' avoiding an allocation per change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _TimingCommentID As Integer

    Private _AdviserID As Integer

    Private _Abbreviation As String

    Private _TimingCommentName As String

    Private _ReportSequence As Integer

    Private _UniqueRefLocal As System.Guid

    Private _DateCreated As Date

    Private _DateModified As Date

    Private _UpdateVer As System.Data.Linq.Binary

    Private _AdviserTimingComments As EntitySet(Of AdviserTimingComment)

    Private _RecommendationBlends As EntitySet(Of RecommendationBlend)

    Private _RecommendationBlendActuals As EntitySet(Of RecommendationBlendActual)

    Private _Adviser As EntityRef(Of Adviser)

    ''' <summary>
    ''' Binding each collection to this object's attach and detach callbacks keeps the child's
    ''' TimingComment in step with membership, and the Adviser reference starts unloaded and
    ''' unassigned, which keeps AdviserID writable.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._AdviserTimingComments = New EntitySet(Of AdviserTimingComment)(AddressOf Me.attach_AdviserTimingComments, AddressOf Me.detach_AdviserTimingComments)
        Me._RecommendationBlends = New EntitySet(Of RecommendationBlend)(AddressOf Me.attach_RecommendationBlends, AddressOf Me.detach_RecommendationBlends)
        Me._RecommendationBlendActuals = New EntitySet(Of RecommendationBlendActual)(AddressOf Me.attach_RecommendationBlendActuals, AddressOf Me.detach_RecommendationBlendActuals)
        Me._Adviser = New EntityRef(Of Adviser)
    End Sub

    ''' <summary>
    ''' IsDbGenerated with AutoSync.OnInsert means the database assigns the identity value and LINQ
    ''' to SQL reads it back into this field after an insert; a value set beforehand is not sent
    ''' with the INSERT.
    ''' </summary>
    <Column(Storage:="_TimingCommentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property TimingCommentID() As Integer
        Get
            Return Me._TimingCommentID
        End Get
        Set(ByVal value As Integer)
            ' Equal values skip both notifications, so writing back the current value does not
            ' mark the entity as modified; every scalar setter below does the same.
            If ((Me._TimingCommentID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TimingCommentID = value
                Me.SendPropertyChanged("TimingCommentID")
            End If
        End Set
    End Property

    <Column(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AdviserID = value)  _
                        = false) Then
                ' Throws once Adviser is loaded or assigned, because the raw key and the
                ' referenced object would then disagree; assign the Adviser property instead.
                If Me._Adviser.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds up to 10 characters and may not be Nothing; the database enforces both when changes
    ''' are submitted, not this setter.
    ''' </summary>
    <Column(Storage:="_Abbreviation", DbType:="VarChar(10) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property Abbreviation() As String
        Get
            Return Me._Abbreviation
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and treats two Nothing values as equal,
            ' so a change in letter case alone still raises notifications.
            If (String.Equals(Me._Abbreviation, value) = false) Then
                Me.SendPropertyChanging
                Me._Abbreviation = value
                Me.SendPropertyChanged("Abbreviation")
            End If
        End Set
    End Property

    <Column(Storage:="_TimingCommentName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property TimingCommentName() As String
        Get
            Return Me._TimingCommentName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._TimingCommentName, value) = false) Then
                Me.SendPropertyChanging
                Me._TimingCommentName = value
                Me.SendPropertyChanged("TimingCommentName")
            End If
        End Set
    End Property

    <Column(Storage:="_ReportSequence", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property ReportSequence() As Integer
        Get
            Return Me._ReportSequence
        End Get
        Set(ByVal value As Integer)
            If ((Me._ReportSequence = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ReportSequence = value
                Me.SendPropertyChanged("ReportSequence")
            End If
        End Set
    End Property

    <Column(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property UniqueRefLocal() As System.Guid
        Get
            Return Me._UniqueRefLocal
        End Get
        Set(ByVal value As System.Guid)
            If ((Me._UniqueRefLocal = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UniqueRefLocal = value
                Me.SendPropertyChanged("UniqueRefLocal")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This class does not fill in DateCreated or DateModified itself, so callers must supply both
    ''' values.
    ''' </summary>
    <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set(ByVal value As Date)
            If ((Me._DateCreated = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If
        End Set
    End Property

    <Column(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateModified() As Date
        Get
            Return Me._DateModified
        End Get
        Set(ByVal value As Date)
            If ((Me._DateModified = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsVersion makes LINQ to SQL compare this value in the WHERE clause of each update or delete,
    ''' and AutoSync.Always reloads it after every insert and update; if no row matches because
    ''' another writer changed it since it was read, the submit raises ChangeConflictException.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="TimingComment_AdviserTimingComment", Storage:="_AdviserTimingComments", ThisKey:="TimingCommentID", OtherKey:="TimingCommentID")> _
    Public Property AdviserTimingComments() As EntitySet(Of AdviserTimingComment)
        Get
            Return Me._AdviserTimingComments
        End Get
        Set(ByVal value As EntitySet(Of AdviserTimingComment))
            ' Assign replaces the contents of the existing set instead of swapping the object, so
            ' the attach and detach callbacks still fire; the two collection setters below work
            ' the same way.
            Me._AdviserTimingComments.Assign(value)
        End Set
    End Property

    <Association(Name:="TimingComment_RecommendationBlend", Storage:="_RecommendationBlends", ThisKey:="TimingCommentID", OtherKey:="TimingCommentID")> _
    Public Property RecommendationBlends() As EntitySet(Of RecommendationBlend)
        Get
            Return Me._RecommendationBlends
        End Get
        Set(ByVal value As EntitySet(Of RecommendationBlend))
            Me._RecommendationBlends.Assign(value)
        End Set
    End Property

    <Association(Name:="TimingComment_RecommendationBlendActual", Storage:="_RecommendationBlendActuals", ThisKey:="TimingCommentID", OtherKey:="TimingCommentID")> _
    Public Property RecommendationBlendActuals() As EntitySet(Of RecommendationBlendActual)
        Get
            Return Me._RecommendationBlendActuals
        End Get
        Set(ByVal value As EntitySet(Of RecommendationBlendActual))
            Me._RecommendationBlendActuals.Assign(value)
        End Set
    End Property

    <Association(Name:="Adviser_TimingComment", Storage:="_Adviser", ThisKey:="AdviserID", OtherKey:="AdviserID", IsForeignKey:=true)> _
    Public Property Adviser() As Adviser
        Get
            Return Me._Adviser.Entity
        End Get
        Set(ByVal value As Adviser)
            Dim previousValue As Adviser = Me._Adviser.Entity
            ' Runs when the adviser actually changes, or when the reference was never loaded or
            ' assigned. Moving from adviser A to B clears the reference, removes this comment from
            ' A.TimingComments, stores B, adds this comment to B.TimingComments and copies B's
            ' AdviserID.
            If (((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Adviser.HasLoadedOrAssignedValue = false)) _
                        = true) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' The reference is cleared before Remove, so any callback from Remove that
                    ' reads or assigns this property finds no previous value.
                    Me._Adviser.Entity = Nothing
                    previousValue.TimingComments.Remove(Me)
                End If
                Me._Adviser.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.TimingComments.Add(Me)
                    ' Writes the backing field, because the AdviserID setter would throw now that
                    ' the reference holds a value.
                    Me._AdviserID = value.AdviserID
                Else
                    ' Assigning Nothing leaves the key at 0.
                    Me._AdviserID = 0
                End If
                Me.SendPropertyChanged("Adviser")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises the event only when there are subscribers; Overridable so a subclass can hook every
    ''' change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds new arguments that carry the changed property's name for each call; the Adviser
    ''' setter reports "Adviser", not "AdviserID".
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Runs when an item is added to AdviserTimingComments; it notifies first so tracking sees this
    ''' entity changing, then points the child's TimingComment at this object.
    ''' </summary>
    Private Sub attach_AdviserTimingComments(ByVal entity As AdviserTimingComment)
        Me.SendPropertyChanging
        entity.TimingComment = Me
    End Sub

    ''' <summary>
    ''' Runs on removal and clears the child's back-reference; the child row itself is not deleted
    ''' here.
    ''' </summary>
    Private Sub detach_AdviserTimingComments(ByVal entity As AdviserTimingComment)
        Me.SendPropertyChanging
        entity.TimingComment = CType(Nothing,TimingComment)
    End Sub

    ''' <summary>
    ''' The blend and blend-actual collections use the same attach and detach pairing, keeping
    ''' membership and each child's TimingComment consistent.
    ''' </summary>
    Private Sub attach_RecommendationBlends(ByVal entity As RecommendationBlend)
        Me.SendPropertyChanging
        entity.TimingComment = Me
    End Sub

    Private Sub detach_RecommendationBlends(ByVal entity As RecommendationBlend)
        Me.SendPropertyChanging
        entity.TimingComment = CType(Nothing,TimingComment)
    End Sub

    Private Sub attach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
        Me.SendPropertyChanging
        entity.TimingComment = Me
    End Sub

    Private Sub detach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
        Me.SendPropertyChanging
        entity.TimingComment = CType(Nothing,TimingComment)
    End Sub
End Class
#End If
