' Maps one row of dbo.AdviserTimingComment for LINQ to SQL: an identity key, a foreign key to a
' TimingComment, two timestamps and a row version. Each column setter compares the new value with
' the stored one, and only on a change raises PropertyChanging before the write and
' PropertyChanged with the property name after it, so the change tracker sees the edit. The
' TimingComment reference and the TimingCommentID column describe the same link. The reference
' setter keeps the ID and the parent's AdviserTimingComments collection in step, and the ID setter
' refuses changes once the reference is set.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

<Table(Name:="dbo.AdviserTimingComment")> _
Public Class AdviserTimingComment
  Implements INotifyPropertyChanged
  Implements INotifyPropertyChanging

  ''' <summary>
  ''' One shared instance serves every PropertyChanging event; its empty property name tells
  ''' listeners only that this object is about to change, not which property.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
  
  Private _AdviserTimingCommentID As Integer
  
  Private _TimingCommentID As Integer
  
  Private _DateCreated As Date
  
  Private _DateModified As Date
  
  Private _UpdateVer As System.Data.Linq.Binary
  
  Private _TimingComment As EntityRef(Of TimingComment)

  Public Sub New()
    MyBase.New
    ' The default EntityRef holds no entity and reports HasLoadedOrAssignedValue as False, which
    ' both the TimingCommentID and TimingComment setters test.
    Me._TimingComment = CType(Nothing,EntityRef(Of TimingComment))
  End Sub

  ''' <summary>
  ''' The database fills this identity key on insert and AutoSync.OnInsert copies it back, so an
  ''' unsaved object reads 0.
  ''' </summary>
  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdviserTimingCommentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
  Public Property AdviserTimingCommentID() As Integer
    Get
      Return Me._AdviserTimingCommentID
    End Get
    Set(ByVal value As Integer)
      If ((Me._AdviserTimingCommentID = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._AdviserTimingCommentID = value
        Me.SendPropertyChanged("AdviserTimingCommentID")
      End If
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TimingCommentID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
  Public Property TimingCommentID() As Integer
    Get
      Return Me._TimingCommentID
    End Get
    Set(ByVal value As Integer)
      If ((Me._TimingCommentID = value)  _
                  = false) Then
        ' Once the reference is loaded or assigned, the ID must change through the TimingComment
        ' property instead, so the ID and the referenced entity cannot disagree.
        If (Me._TimingComment.HasLoadedOrAssignedValue = true) Then
          Throw New ForeignKeyReferenceAlreadyHasValueException
        End If
        Me.SendPropertyChanging
        Me._TimingCommentID = value
        Me.SendPropertyChanged("TimingCommentID")
      End If
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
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

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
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
  ''' This rowversion is produced by the database, refreshed after every insert and update, and
  ''' marked as the version column, while every other column here is UpdateCheck.Never.
  ''' </summary>
  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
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

  <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TimingComment_AdviserTimingComment", Storage:="_TimingComment", ThisKey:="TimingCommentID", OtherKey:="TimingCommentID", IsForeignKey:=true)> _
  Public Property TimingComment() As TimingComment
    Get
      Return Me._TimingComment.Entity
    End Get
    Set(ByVal value As TimingComment)
      Dim previousValue As TimingComment = Me._TimingComment.Entity
      ' The second test lets the first assignment run even when it is Nothing: on a new object,
      ' setting Nothing marks the reference as assigned and stores ID 0, while a later repeat of
      ' the current value does nothing.
      If ((Object.Equals(previousValue, value) = false)  _
                  OrElse (Me._TimingComment.HasLoadedOrAssignedValue = false)) Then
        Me.SendPropertyChanging
        If ((previousValue Is Nothing)  _
                    = false) Then
          ' The link is cleared before the old parent's collection is updated, so anything that
          ' reads this reference during Remove already sees no parent.
          Me._TimingComment.Entity = Nothing
          previousValue.AdviserTimingComments.Remove(Me)
        End If
        Me._TimingComment.Entity = value
        If ((value Is Nothing)  _
                    = false) Then
          value.AdviserTimingComments.Add(Me)
          ' Copying the key keeps the column matched to the reference: assigning a TimingComment
          ' whose TimingCommentID is 7 stores 7 here, and assigning Nothing stores 0.
          Me._TimingCommentID = value.TimingCommentID
        Else
          Me._TimingCommentID = CType(Nothing,Integer)
        End If
        Me.SendPropertyChanged("TimingComment")
      End If
    End Set
  End Property

  Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

  Protected Overridable Sub SendPropertyChanging()
    ' PropertyChangingEvent is the hidden delegate field behind the event; it is Nothing when no
    ' handler is attached, and then nothing is raised.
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
