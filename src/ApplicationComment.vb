' Maps one row of dbo.ApplicationComment for LINQ to SQL: an identity key, an abbreviation and
' name, a local GUID, timestamps, a row version, a foreign key to an Adviser, and three child
' collections joined on ApplicationCommentID. Column setters raise PropertyChanging before and
' PropertyChanged after each real change, so the change tracker sees edits. The Adviser reference
' setter keeps AdviserID and the adviser's ApplicationComments collection in step. The constructor
' wires each child EntitySet to attach and detach handlers, which set or clear the child's
' ApplicationComment as items are added or removed, so both sides of every link stay consistent.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

<Table(Name:="dbo.ApplicationComment")> _
Public Class ApplicationComment
  Implements INotifyPropertyChanged
  Implements INotifyPropertyChanging

  ''' <summary>
  ''' Shared by all PropertyChanging events of this class; the empty name tells listeners only that
  ''' the object is about to change, not which property.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
  
  Private _ApplicationCommentID As Integer
  
  Private _AdviserID As Integer
  
  Private _Abbreviation As String
  
  Private _ApplicationCommentName As String
  
  Private _UniqueRefLocal As System.Guid
  
  Private _DateCreated As Date
  
  Private _DateModified As Date
  
  Private _UpdateVer As System.Data.Linq.Binary
  
  ''' <summary>
  ''' Each child set is created once in the constructor together with its handlers; the property
  ''' setters change only its contents, never the field.
  ''' </summary>
  Private _AdviserApplicationComments As EntitySet(Of AdviserApplicationComment)
  
  Private _RecommendationBlends As EntitySet(Of RecommendationBlend)
  
  Private _RecommendationBlendActuals As EntitySet(Of RecommendationBlendActual)
  
  Private _Adviser As EntityRef(Of Adviser)

  Public Sub New()
    MyBase.New
    ' The first delegate runs when an item is added to the set and the second when one is removed;
    ' this is how each child's back reference follows the collection.
    Me._AdviserApplicationComments = New EntitySet(Of AdviserApplicationComment)(AddressOf Me.attach_AdviserApplicationComments, AddressOf Me.detach_AdviserApplicationComments)
    Me._RecommendationBlends = New EntitySet(Of RecommendationBlend)(AddressOf Me.attach_RecommendationBlends, AddressOf Me.detach_RecommendationBlends)
    Me._RecommendationBlendActuals = New EntitySet(Of RecommendationBlendActual)(AddressOf Me.attach_RecommendationBlendActuals, AddressOf Me.detach_RecommendationBlendActuals)
    ' The default EntityRef holds no entity and reports HasLoadedOrAssignedValue as False until
    ' Adviser is set or loaded.
    Me._Adviser = CType(Nothing,EntityRef(Of Adviser))
  End Sub

  ''' <summary>
  ''' The database identity fills this key on insert and AutoSync.OnInsert copies it back, so an
  ''' unsaved object reads 0; the three child associations join on this key.
  ''' </summary>
  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplicationCommentID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
  Public Property ApplicationCommentID() As Integer
    Get
      Return Me._ApplicationCommentID
    End Get
    Set(ByVal value As Integer)
      If ((Me._ApplicationCommentID = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._ApplicationCommentID = value
        Me.SendPropertyChanged("ApplicationCommentID")
      End If
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
  Public Property AdviserID() As Integer
    Get
      Return Me._AdviserID
    End Get
    Set(ByVal value As Integer)
      If ((Me._AdviserID = value)  _
                  = false) Then
        ' When the Adviser reference is loaded or assigned, changing the ID directly throws.
        ' Change Adviser instead, which writes the backing field itself without passing through
        ' this setter.
        If (Me._Adviser.HasLoadedOrAssignedValue = true) Then
          Throw New ForeignKeyReferenceAlreadyHasValueException
        End If
        Me.SendPropertyChanging
        Me._AdviserID = value
        Me.SendPropertyChanged("AdviserID")
      End If
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Abbreviation", DbType:="VarChar(10) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
  Public Property Abbreviation() As String
    Get
      Return Me._Abbreviation
    End Get
    Set(ByVal value As String)
      ' The shared String.Equals accepts Nothing on either side and compares ordinally, so a
      ' change of letter case alone counts as a change and raises both events.
      If (String.Equals(Me._Abbreviation, value) = false) Then
        Me.SendPropertyChanging
        Me._Abbreviation = value
        Me.SendPropertyChanged("Abbreviation")
      End If
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplicationCommentName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
  Public Property ApplicationCommentName() As String
    Get
      Return Me._ApplicationCommentName
    End Get
    Set(ByVal value As String)
      If (String.Equals(Me._ApplicationCommentName, value) = false) Then
        Me.SendPropertyChanging
        Me._ApplicationCommentName = value
        Me.SendPropertyChanged("ApplicationCommentName")
      End If
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
  Public Property UniqueRefLocal() As System.Guid
    Get
      Return Me._UniqueRefLocal
    End Get
    Set(ByVal value As System.Guid)
      ' Guid is a value type, so the comparison is by value; a default Guid equals another default
      ' Guid and raises nothing.
      If ((Me._UniqueRefLocal = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._UniqueRefLocal = value
        Me.SendPropertyChanged("UniqueRefLocal")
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
  ''' The rowversion is produced by the database, refreshed after every insert and update, and
  ''' marked as the version column, while every other column is UpdateCheck.Never.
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

  <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ApplicationComment_AdviserApplicationComment", Storage:="_AdviserApplicationComments", ThisKey:="ApplicationCommentID", OtherKey:="ApplicationCommentID")> _
  Public Property AdviserApplicationComments() As EntitySet(Of AdviserApplicationComment)
    Get
      Return Me._AdviserApplicationComments
    End Get
    Set(ByVal value As EntitySet(Of AdviserApplicationComment))
      ' Assign changes the contents of the existing set rather than replacing the field, so the
      ' attach and detach handlers wired in the constructor stay in use.
      Me._AdviserApplicationComments.Assign(value)
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ApplicationComment_RecommendationBlend", Storage:="_RecommendationBlends", ThisKey:="ApplicationCommentID", OtherKey:="ApplicationCommentID")> _
  Public Property RecommendationBlends() As EntitySet(Of RecommendationBlend)
    Get
      Return Me._RecommendationBlends
    End Get
    Set(ByVal value As EntitySet(Of RecommendationBlend))
      Me._RecommendationBlends.Assign(value)
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ApplicationComment_RecommendationBlendActual", Storage:="_RecommendationBlendActuals", ThisKey:="ApplicationCommentID", OtherKey:="ApplicationCommentID")> _
  Public Property RecommendationBlendActuals() As EntitySet(Of RecommendationBlendActual)
    Get
      Return Me._RecommendationBlendActuals
    End Get
    Set(ByVal value As EntitySet(Of RecommendationBlendActual))
      Me._RecommendationBlendActuals.Assign(value)
    End Set
  End Property

  <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Adviser_ApplicationComment", Storage:="_Adviser", ThisKey:="AdviserID", OtherKey:="AdviserID", IsForeignKey:=true)> _
  Public Property Adviser() As Adviser
    Get
      Return Me._Adviser.Entity
    End Get
    Set(ByVal value As Adviser)
      Dim previousValue As Adviser = Me._Adviser.Entity
      ' The second test lets a first assignment of Nothing run on a new object, marking the
      ' reference as assigned and storing AdviserID 0; repeating the current adviser after that
      ' does nothing.
      If ((Object.Equals(previousValue, value) = false)  _
                  OrElse (Me._Adviser.HasLoadedOrAssignedValue = false)) Then
        Me.SendPropertyChanging
        If ((previousValue Is Nothing)  _
                    = false) Then
          ' The reference is cleared before the old adviser's collection is updated, so code that
          ' runs during Remove already sees this comment without a parent.
          Me._Adviser.Entity = Nothing
          previousValue.ApplicationComments.Remove(Me)
        End If
        Me._Adviser.Entity = value
        If ((value Is Nothing)  _
                    = false) Then
          value.ApplicationComments.Add(Me)
          ' The key is copied from the new adviser so the column matches the reference: an adviser
          ' with AdviserID 12 stores 12 here, and Nothing stores 0.
          Me._AdviserID = value.AdviserID
        Else
          Me._AdviserID = CType(Nothing,Integer)
        End If
        Me.SendPropertyChanged("Adviser")
      End If
    End Set
  End Property

  Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

  Protected Overridable Sub SendPropertyChanging()
    ' PropertyChangingEvent is the event's hidden delegate field; it is Nothing when no handler is
    ' attached, and then nothing is raised.
    If (Not (Me.PropertyChangingEvent) Is Nothing) Then
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub

  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
    If (Not (Me.PropertyChangedEvent) Is Nothing) Then
      ' Unlike the changing event, each call builds fresh arguments that carry the changed
      ' property's name.
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub

  ''' <summary>
  ''' Raises this object's changing event, then points the added child at this object, so the
  ''' child's ApplicationComment matches the set it was added to.
  ''' </summary>
  Private Sub attach_AdviserApplicationComments(ByVal entity As AdviserApplicationComment)
    Me.SendPropertyChanging
    entity.ApplicationComment = Me
  End Sub

  ''' <summary>
  ''' Clears the removed child's ApplicationComment, so the child no longer refers to this object
  ''' after leaving the set.
  ''' </summary>
  Private Sub detach_AdviserApplicationComments(ByVal entity As AdviserApplicationComment)
    Me.SendPropertyChanging
    entity.ApplicationComment = Nothing
  End Sub

  ''' <summary>
  ''' The same two steps as the other attach handler, applied to RecommendationBlend children
  ''' joining RecommendationBlends.
  ''' </summary>
  Private Sub attach_RecommendationBlends(ByVal entity As RecommendationBlend)
    Me.SendPropertyChanging
    entity.ApplicationComment = Me
  End Sub

  ''' <summary>
  ''' Clears the back reference of a RecommendationBlend removed from the set.
  ''' </summary>
  Private Sub detach_RecommendationBlends(ByVal entity As RecommendationBlend)
    Me.SendPropertyChanging
    entity.ApplicationComment = Nothing
  End Sub

  ''' <summary>
  ''' Links a RecommendationBlendActual added to the set back to this object after raising the
  ''' changing event.
  ''' </summary>
  Private Sub attach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
    Me.SendPropertyChanging
    entity.ApplicationComment = Me
  End Sub

  ''' <summary>
  ''' Clears the back reference of a RecommendationBlendActual removed from the set.
  ''' </summary>
  Private Sub detach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
    Me.SendPropertyChanging
    entity.ApplicationComment = Nothing
  End Sub
End Class
