' Maps one row of the dbo.Adviser table to an object that LINQ to SQL can track and save. The
' scalar properties wrap private fields. A setter that receives a different value raises
' PropertyChanging with a shared empty argument, writes the field, then raises PropertyChanged
' with the property name. Eight child collections are EntitySets whose attach and detach callbacks
' set or clear the child's Adviser property. The Contact reference keeps ContactID and the
' contact's Advisers collection in step. Once Contact is loaded or assigned, ContactID can no
' longer be set directly.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Adviser")>
Public Class Adviser
  Implements INotifyPropertyChanging, INotifyPropertyChanged

  ''' <summary>
  ''' One shared instance with an empty property name is used for every PropertyChanging raise, so
  ''' listeners learn that this object is about to change but not which property.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

  ''' <summary>
  ''' The database identity fills this on insert (AutoSync.OnInsert), so a new object that has not
  ''' been saved holds 0.
  ''' </summary>
  Private _AdviserID As Integer

  Private _LoginName As String

  Private _Password As System.Data.Linq.Binary

  ''' <summary>
  ''' Raw foreign key behind the Contact association; the Contact setter overwrites it, and the
  ''' ContactID setter refuses changes once Contact is loaded or assigned.
  ''' </summary>
  Private _ContactID As Integer

  Private _UniqueRefLocal As System.Guid

  Private _UniqueRefGlobal As System.Guid

  Private _Licence As System.Data.Linq.Binary

  Private _DateCreated As Date

  Private _DateModified As Date

  ''' <summary>
  ''' Holds the rowversion read back from the database.
  ''' </summary>
  Private _UpdateVer As System.Data.Linq.Binary

  Private _Active As Boolean

  ''' <summary>
  ''' Child collections keyed on AdviserID; each is created in the constructor together with its
  ''' attach and detach callbacks.
  ''' </summary>
  Private _Recommendations As EntitySet(Of Recommendation)

  Private _AdviserComments As EntitySet(Of AdviserComment)

  Private _AdviserEvaluationModelParameters As EntitySet(Of AdviserEvaluationModelParameter)

  Private _AdviserRecommendations As EntitySet(Of AdviserRecommendation)

  Private _ApplicationComments As EntitySet(Of ApplicationComment)

  Private _TimingComments As EntitySet(Of TimingComment)

  Private _AdviserEvaluations As EntitySet(Of AdviserEvaluation)

  Private _AdviserRALVATEC_Blends As EntitySet(Of AdviserRALVATEC_Blend)

  Private _Contact As EntityRef(Of Contact)

  ''' <summary>
  ''' The collections are built with callbacks so that adding or removing a child also updates the
  ''' child's Adviser property.
  ''' </summary>
  Public Sub New()
    Me._Recommendations = New EntitySet(Of Recommendation)(AddressOf Me.attach_Recommendations, AddressOf Me.detach_Recommendations)
    Me._AdviserComments = New EntitySet(Of AdviserComment)(AddressOf Me.attach_AdviserComments, AddressOf Me.detach_AdviserComments)
    Me._AdviserEvaluationModelParameters = New EntitySet(Of AdviserEvaluationModelParameter)(AddressOf Me.attach_AdviserEvaluationModelParameters, AddressOf Me.detach_AdviserEvaluationModelParameters)
    Me._AdviserRecommendations = New EntitySet(Of AdviserRecommendation)(AddressOf Me.attach_AdviserRecommendations, AddressOf Me.detach_AdviserRecommendations)
    Me._ApplicationComments = New EntitySet(Of ApplicationComment)(AddressOf Me.attach_ApplicationComments, AddressOf Me.detach_ApplicationComments)
    Me._TimingComments = New EntitySet(Of TimingComment)(AddressOf Me.attach_TimingComments, AddressOf Me.detach_TimingComments)
    Me._AdviserEvaluations = New EntitySet(Of AdviserEvaluation)(AddressOf Me.attach_AdviserEvaluations, AddressOf Me.detach_AdviserEvaluations)
    Me._AdviserRALVATEC_Blends = New EntitySet(Of AdviserRALVATEC_Blend)(AddressOf Me.attach_AdviserRALVATEC_Blends, AddressOf Me.detach_AdviserRALVATEC_Blends)
    ' A fresh EntityRef reports no loaded or assigned value, which is what lets ContactID be set
    ' before Contact is touched.
    Me._Contact = New EntityRef(Of Contact)()
  End Sub

  <Column(Storage:="_AdviserID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
  Public Property AdviserID() As Integer
    Get
      Return Me._AdviserID
    End Get
    Set(ByVal value As Integer)
      ' Only a real change raises events and writes the field, so assigning the current value
      ' leaves the object unchanged in the tracker's eyes.
      If (Me._AdviserID <> value) Then
        Me.SendPropertyChanging()
        Me._AdviserID = value
        Me.SendPropertyChanged("AdviserID")
      End If
    End Set
  End Property

  <Column(Storage:="_LoginName", DbType:="VarChar(20) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
  Public Property LoginName() As String
    Get
      Return Me._LoginName
    End Get
    Set(ByVal value As String)
      ' The shared String.Equals accepts Nothing on either side, so Nothing replaced by Nothing
      ' raises no events.
      If (String.Equals(Me._LoginName, value) = False) Then
        Me.SendPropertyChanging()
        Me._LoginName = value
        Me.SendPropertyChanged("LoginName")
      End If
    End Set
  End Property

  <Column(Storage:="_Password", DbType:="VarBinary(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.[Never])>
  Public Property Password() As System.Data.Linq.Binary
    Get
      Return Me._Password
    End Get
    Set(ByVal value As System.Data.Linq.Binary)
      ' Object.Equals handles Nothing, and Binary compares by content, so an equal byte sequence
      ' in a new Binary instance counts as no change.
      If (Object.Equals(Me._Password, value) = False) Then
        Me.SendPropertyChanging()
        Me._Password = value
        Me.SendPropertyChanged("Password")
      End If
    End Set
  End Property

  <Column(Storage:="_ContactID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
  Public Property ContactID() As Integer
    Get
      Return Me._ContactID
    End Get
    Set(ByVal value As Integer)
      If (Me._ContactID <> value) Then
        ' Once the association holds a value, changing only the key would leave the two out of
        ' step. Example: after Contact is set to a contact with ContactID 5, setting ContactID to
        ' 7 throws, while setting 5 is skipped by the inequality test first.
        If Me._Contact.HasLoadedOrAssignedValue Then
          Throw New ForeignKeyReferenceAlreadyHasValueException()
        End If
        Me.SendPropertyChanging()
        Me._ContactID = value
        Me.SendPropertyChanged("ContactID")
      End If
    End Set
  End Property

  <Column(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>
  Public Property UniqueRefLocal() As System.Guid
    Get
      Return Me._UniqueRefLocal
    End Get
    Set(ByVal value As System.Guid)
      ' Guid and Date values are compared by value, so only a different value triggers the events.
      If (Me._UniqueRefLocal <> value) Then
        Me.SendPropertyChanging()
        Me._UniqueRefLocal = value
        Me.SendPropertyChanged("UniqueRefLocal")
      End If
    End Set
  End Property

  <Column(Storage:="_UniqueRefGlobal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.[Never])>
  Public Property UniqueRefGlobal() As System.Guid
    Get
      Return Me._UniqueRefGlobal
    End Get
    Set(ByVal value As System.Guid)
      If (Me._UniqueRefGlobal <> value) Then
        Me.SendPropertyChanging()
        Me._UniqueRefGlobal = value
        Me.SendPropertyChanged("UniqueRefGlobal")
      End If
    End Set
  End Property

  <Column(Storage:="_Licence", DbType:="Image NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
  Public Property Licence() As System.Data.Linq.Binary
    Get
      Return Me._Licence
    End Get
    Set(ByVal value As System.Data.Linq.Binary)
      If (Object.Equals(Me._Licence, value) = False) Then
        Me.SendPropertyChanging()
        Me._Licence = value
        Me.SendPropertyChanged("Licence")
      End If
    End Set
  End Property

  <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
  Public Property DateCreated() As Date
    Get
      Return Me._DateCreated
    End Get
    Set(ByVal value As Date)
      If (Me._DateCreated <> value) Then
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
      If (Me._DateModified <> value) Then
        Me.SendPropertyChanging()
        Me._DateModified = value
        Me.SendPropertyChanged("DateModified")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Rowversion column produced by the database and refreshed after every insert and update
  ''' (AutoSync.Always). IsVersion marks it as the row's version column, while every column here is
  ''' declared UpdateCheck.Never.
  ''' </summary>
  <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.[Never])>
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

  <Column(Storage:="_Active", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>
  Public Property Active() As Boolean
    Get
      Return Me._Active
    End Get
    Set(ByVal value As Boolean)
      ' Active follows the same compare-then-notify pattern as the other scalar columns.
      If (Me._Active <> value) Then
        Me.SendPropertyChanging()
        Me._Active = value
        Me.SendPropertyChanged("Active")
      End If
    End Set
  End Property

  ''' <summary>
  ''' One-to-many link: children whose AdviserID equals this adviser's AdviserID.
  ''' </summary>
  <Association(Name:="Adviser_Recommendation", Storage:="_Recommendations", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property Recommendations() As EntitySet(Of Recommendation)
    Get
      Return Me._Recommendations
    End Get
    Set(ByVal value As EntitySet(Of Recommendation))
      ' Assign refills the existing EntitySet instead of swapping the instance, so the attach and
      ' detach callbacks set in the constructor stay in force for the new contents.
      Me._Recommendations.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_AdviserComment", Storage:="_AdviserComments", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property AdviserComments() As EntitySet(Of AdviserComment)
    Get
      Return Me._AdviserComments
    End Get
    Set(ByVal value As EntitySet(Of AdviserComment))
      Me._AdviserComments.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_AdviserEvaluationModelParameter", Storage:="_AdviserEvaluationModelParameters", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property AdviserEvaluationModelParameters() As EntitySet(Of AdviserEvaluationModelParameter)
    Get
      Return Me._AdviserEvaluationModelParameters
    End Get
    Set(ByVal value As EntitySet(Of AdviserEvaluationModelParameter))
      Me._AdviserEvaluationModelParameters.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_AdviserRecommendation", Storage:="_AdviserRecommendations", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property AdviserRecommendations() As EntitySet(Of AdviserRecommendation)
    Get
      Return Me._AdviserRecommendations
    End Get
    Set(ByVal value As EntitySet(Of AdviserRecommendation))
      Me._AdviserRecommendations.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_ApplicationComment", Storage:="_ApplicationComments", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property ApplicationComments() As EntitySet(Of ApplicationComment)
    Get
      Return Me._ApplicationComments
    End Get
    Set(ByVal value As EntitySet(Of ApplicationComment))
      Me._ApplicationComments.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_TimingComment", Storage:="_TimingComments", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property TimingComments() As EntitySet(Of TimingComment)
    Get
      Return Me._TimingComments
    End Get
    Set(ByVal value As EntitySet(Of TimingComment))
      Me._TimingComments.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_AdviserEvaluation", Storage:="_AdviserEvaluations", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property AdviserEvaluations() As EntitySet(Of AdviserEvaluation)
    Get
      Return Me._AdviserEvaluations
    End Get
    Set(ByVal value As EntitySet(Of AdviserEvaluation))
      Me._AdviserEvaluations.Assign(value)
    End Set
  End Property

  <Association(Name:="Adviser_AdviserRALVATEC_Blend", Storage:="_AdviserRALVATEC_Blends", ThisKey:="AdviserID", OtherKey:="AdviserID")>
  Public Property AdviserRALVATEC_Blends() As EntitySet(Of AdviserRALVATEC_Blend)
    Get
      Return Me._AdviserRALVATEC_Blends
    End Get
    Set(ByVal value As EntitySet(Of AdviserRALVATEC_Blend))
      Me._AdviserRALVATEC_Blends.Assign(value)
    End Set
  End Property

  ''' <summary>
  ''' The foreign-key side of the link to Contact; the getter returns whatever entity the EntityRef
  ''' holds, or Nothing.
  ''' </summary>
  <Association(Name:="Contact_Adviser", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="ContactID", IsForeignKey:=True)>
  Public Property Contact() As Contact
    Get
      Return Me._Contact.Entity
    End Get
    Set(ByVal value As Contact)
      Dim previousValue As Contact = Me._Contact.Entity
      ' Proceeds when a different contact is given, or when the reference has never been loaded or
      ' assigned, so a first assignment goes through even if it equals the current Nothing.
      If ((Object.Equals(previousValue, value) = False) OrElse (Me._Contact.HasLoadedOrAssignedValue = False)) Then
        Me.SendPropertyChanging()
        If (Not (previousValue) Is Nothing) Then
          ' The reference is cleared before the old contact's collection is touched, so if that
          ' removal sets this property to Nothing, the check above sees no change and returns
          ' instead of looping.
          Me._Contact.Entity = Nothing
          previousValue.Advisers.Remove(Me)
        End If
        ' The new entity is stored before being added to its collection, so a call back into this
        ' setter with the same contact finds it equal and stops.
        Me._Contact.Entity = value
        If (Not (value) Is Nothing) Then
          value.Advisers.Add(Me)
          ' The key is copied from the contact, so ContactID follows the association without going
          ' through its own guarded setter.
          Me._ContactID = value.ContactID
        Else
          ' With no contact the key falls back to the Integer default, 0.
          Me._ContactID = CType(Nothing, Integer)
        End If
        Me.SendPropertyChanged("Contact")
      End If
    End Set
  End Property

  Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

  ''' <summary>
  ''' Called before any field is written, so a listener can still read the old values.
  ''' </summary>
  Protected Overridable Sub SendPropertyChanging()
    If (Not (Me.PropertyChangingEvent) Is Nothing) Then
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub

  ''' <summary>
  ''' Unlike the changing event, a new argument object carrying the property name is built for each
  ''' raise.
  ''' </summary>
  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
    If (Not (Me.PropertyChangedEvent) Is Nothing) Then
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub

  ''' <summary>
  ''' Runs when a Recommendation is added to Recommendations: this adviser first signals a change,
  ''' then becomes the child's Adviser.
  ''' </summary>
  Private Sub attach_Recommendations(ByVal entity As Recommendation)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  ''' <summary>
  ''' Runs on removal from the collection: the child's Adviser is cleared, after this adviser
  ''' signals a change.
  ''' </summary>
  Private Sub detach_Recommendations(ByVal entity As Recommendation)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Same attach pattern for AdviserComments: change signalled, then this adviser assigned to the
  ''' child.
  ''' </summary>
  Private Sub attach_AdviserComments(ByVal entity As AdviserComment)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_AdviserComments(ByVal entity As AdviserComment)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Attach callback for AdviserEvaluationModelParameters, mirroring the others.
  ''' </summary>
  Private Sub attach_AdviserEvaluationModelParameters(ByVal entity As AdviserEvaluationModelParameter)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_AdviserEvaluationModelParameters(ByVal entity As AdviserEvaluationModelParameter)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Attach callback for AdviserRecommendations; its detach partner below clears the
  ''' back-reference.
  ''' </summary>
  Private Sub attach_AdviserRecommendations(ByVal entity As AdviserRecommendation)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_AdviserRecommendations(ByVal entity As AdviserRecommendation)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Attach callback for ApplicationComments.
  ''' </summary>
  Private Sub attach_ApplicationComments(ByVal entity As ApplicationComment)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_ApplicationComments(ByVal entity As ApplicationComment)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Attach callback for TimingComments.
  ''' </summary>
  Private Sub attach_TimingComments(ByVal entity As TimingComment)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_TimingComments(ByVal entity As TimingComment)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Attach callback for AdviserEvaluations.
  ''' </summary>
  Private Sub attach_AdviserEvaluations(ByVal entity As AdviserEvaluation)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_AdviserEvaluations(ByVal entity As AdviserEvaluation)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

  ''' <summary>
  ''' Attach callback for AdviserRALVATEC_Blends; like every callback here it raises
  ''' PropertyChanging on this adviser, not on the child.
  ''' </summary>
  Private Sub attach_AdviserRALVATEC_Blends(ByVal entity As AdviserRALVATEC_Blend)
    Me.SendPropertyChanging()
    entity.Adviser = Me
  End Sub

  Private Sub detach_AdviserRALVATEC_Blends(ByVal entity As AdviserRALVATEC_Blend)
    Me.SendPropertyChanging()
    entity.Adviser = Nothing
  End Sub

End Class
