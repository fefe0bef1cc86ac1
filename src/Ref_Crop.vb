' Maps each row of the dbo.Ref_Crop table to an object for LINQ to SQL, and keeps the crop's links
' to its crop type and to five child collections consistent in memory. Every scalar setter raises
' PropertyChanging before a real change and PropertyChanged after it, so the change tracker can
' snapshot the entity before it is modified. The child collections are EntitySets built in the
' constructor with attach and detach callbacks, and those callbacks point each child's Ref_Crop
' back at this crop. The Ref_CropType reference and the CropTypeID column are kept in step by the
' Ref_CropType setter.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel


<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Crop")> _
Public Class Ref_Crop
  Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

  ''' <summary>
  ''' CropID is the primary key, so LINQ to SQL uses it to identify the row when it updates or
  ''' deletes.
  ''' </summary>
  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
  Public Property CropID() As Integer
    Get
      Return _CropID
    End Get
    Set(ByVal value As Integer)
      ' Scalar setters follow a fixed order: compare, raise PropertyChanging, store, then raise
      ' PropertyChanged. Assigning the current value raises neither event, so the entity is not
      ' marked as changed.
      If ((_CropID = value) = False) Then
        Me.SendPropertyChanging()
        _CropID = value
        Me.SendPropertyChanged("CropID")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropTypeID", DbType:="Int NOT NULL")> _
  Public Property CropTypeID() As Integer
    Get
      Return _CropTypeID
    End Get
    Set(ByVal value As Integer)
      If ((_CropTypeID = value) = False) Then
        ' When a crop type object is already loaded or assigned, the raw key cannot be changed on
        ' its own because the key and the object would then disagree. Change the crop type through
        ' Ref_CropType, which also updates _CropTypeID.
        If Me._Ref_CropType.HasLoadedOrAssignedValue Then
          Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
        End If
        Me.SendPropertyChanging()
        _CropTypeID = value
        Me.SendPropertyChanged("CropTypeID")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> _
  Public Property Description() As String
    Get
      Return _Description
    End Get
    Set(ByVal value As String)
      ' String.Equals accepts Nothing on either side, so setting Nothing over Nothing counts as no
      ' change.
      If (String.Equals(_Description, value) = False) Then
        Me.SendPropertyChanging()
        _Description = value
        Me.SendPropertyChanged("Description")
      End If
    End Set
  End Property

  ''' <summary>
  ''' UpdateCheck.Never keeps this column out of the concurrency comparison when LINQ to SQL builds
  ''' the update statement.
  ''' </summary>
  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
  Public Property UpdateVer() As System.Data.Linq.Binary
    Get
      Return _UpdateVer
    End Get
    Set(ByVal value As System.Data.Linq.Binary)
      ' Object.Equals is used because either Binary value can be Nothing.
      If (Object.Equals(_UpdateVer, value) = False) Then
        Me.SendPropertyChanging()
        _UpdateVer = value
        Me.SendPropertyChanged("UpdateVer")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit NOT NULL")> _
  Public Property Active() As Boolean
    Get
      Return _Active
    End Get
    Set(ByVal value As Boolean)
      If ((_Active = value) = False) Then
        Me.SendPropertyChanging()
        _Active = value
        Me.SendPropertyChanged("Active")
      End If
    End Set
  End Property


  ''' <summary>
  ''' Child rows are matched where their CropID equals this crop's CropID. The four collections
  ''' after this one follow the same pattern.
  ''' </summary>
  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Crop_PaddockSection", Storage:="_PaddockSections", ThisKey:="CropID", OtherKey:="CropID")> _
  Public Property PaddockSections() As EntitySet(Of PaddockSection)
    Get
      Return Me._PaddockSections
    End Get
    Set(ByVal value As EntitySet(Of PaddockSection))
      ' Assign replaces the contents of the existing set instead of swapping the reference, so the
      ' attach and detach callbacks wired in the constructor remain in effect.
      Me._PaddockSections.Assign(value)
    End Set
  End Property

  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Crop_LabTest", Storage:="_LabTests", ThisKey:="CropID", OtherKey:="CropID")> _
  Public Property LabTests() As EntitySet(Of LabTest)
    Get
      Return Me._LabTests
    End Get
    Set(ByVal value As EntitySet(Of LabTest))
      Me._LabTests.Assign(value)
    End Set
  End Property

  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Crop_RecommendationEvaluation", Storage:="_RecommendationEvaluations", ThisKey:="CropID", OtherKey:="CropID")> _
  Public Property RecommendationEvaluations() As EntitySet(Of RecommendationEvaluation)
    Get
      Return Me._RecommendationEvaluations
    End Get
    Set(ByVal value As EntitySet(Of RecommendationEvaluation))
      Me._RecommendationEvaluations.Assign(value)
    End Set
  End Property

  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Crop_Evaluation", Storage:="_Evaluations", ThisKey:="CropID", OtherKey:="CropID")> _
  Public Property Evaluations() As EntitySet(Of Evaluation)
    Get
      Return Me._Evaluations
    End Get
    Set(ByVal value As EntitySet(Of Evaluation))
      Me._Evaluations.Assign(value)
    End Set
  End Property


  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Crop_CropLocation", Storage:="_CropLocations", ThisKey:="CropID", OtherKey:="CropID")> _
  Public Property CropLocations() As EntitySet(Of CropLocation)
    Get
      Return Me._CropLocations
    End Get
    Set(ByVal value As EntitySet(Of CropLocation))
      Me._CropLocations.Assign(value)
    End Set
  End Property


  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_CropType_Ref_Crop", Storage:="_Ref_CropType", ThisKey:="CropTypeID", OtherKey:="CropTypeID", IsForeignKey:=True)> _
  Public Property Ref_CropType() As Ref_CropType
    Get
      Return Me._Ref_CropType.Entity
    End Get
    Set(ByVal value As Ref_CropType)
      Dim previousValue As Ref_CropType = Me._Ref_CropType.Entity
      ' The second test lets a first assignment go through even when the value equals the current
      ' one (for example Nothing over Nothing), so the reference becomes marked as assigned.
      If ((Object.Equals(previousValue, value) = False) _
                  OrElse (Me._Ref_CropType.HasLoadedOrAssignedValue = False)) Then
        Me.SendPropertyChanging()
        If (Not (previousValue) Is Nothing) Then
          ' The reference is cleared before Remove. When the previous type's detach callback sets
          ' this crop's Ref_CropType to Nothing, the Entity is then already Nothing and loaded,
          ' the guard above is false, and the setter does not run again.
          Me._Ref_CropType.Entity = Nothing
          previousValue.Ref_Crops.Remove(Me)
        End If
        Me._Ref_CropType.Entity = value
        If (Not (value) Is Nothing) Then
          ' Add runs the type's attach callback, which assigns this crop's Ref_CropType again.
          ' Entity already equals value, so the guard stops that second pass at once.
          value.Ref_Crops.Add(Me)
          _CropTypeID = value.CropTypeID
        Else
          ' Nothing assigned to an Integer gives 0, so clearing the crop type sets the key to 0.
          _CropTypeID = Nothing
        End If
        Me.SendPropertyChanged("Ref_CropType")
      End If
    End Set
  End Property

  Private _CropID As Integer

  Private _CropTypeID As Integer

  Private _Description As String

  Private _UpdateVer As System.Data.Linq.Binary

  Private _Active As Boolean

  Private _PaddockSections As EntitySet(Of PaddockSection)

  Private _LabTests As EntitySet(Of LabTest)

  Private _RecommendationEvaluations As EntitySet(Of RecommendationEvaluation)

  Private _Evaluations As EntitySet(Of Evaluation)

  Private _CropLocations As EntitySet(Of CropLocation)

  Private _Ref_CropType As EntityRef(Of Ref_CropType)

#Region "Notify Change"
  Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
  Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

  ''' <summary>
  ''' The changing event carries a shared empty property name, so handlers learn only that some
  ''' property is about to change.
  ''' </summary>
  Protected Overridable Sub SendPropertyChanging()
    If (Not PropertyChangingEvent Is Nothing) Then
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub

  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
    If (Not PropertyChangedEvent Is Nothing) Then
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub

  ''' <summary>
  ''' A single shared instance is enough because the args carry no per-call data.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#End Region

  Public Sub New()
    MyBase.New()
    ' The sets must exist before any property setter runs, because those setters call Assign on
    ' them. Each set gets the attach and detach handlers that keep the child's back-reference in
    ' step when items are added or removed.
    Me._PaddockSections = New EntitySet(Of PaddockSection)(AddressOf attach_PaddockSections, AddressOf detach_PaddockSections)
    Me._LabTests = New EntitySet(Of LabTest)(AddressOf attach_LabTests, AddressOf detach_LabTests)
    Me._RecommendationEvaluations = New EntitySet(Of RecommendationEvaluation)(AddressOf attach_RecommendationEvaluations, AddressOf detach_RecommendationEvaluations)
    Me._Evaluations = New EntitySet(Of Evaluation)(AddressOf attach_Evaluations, AddressOf detach_Evaluations)
    Me._CropLocations = New EntitySet(Of CropLocation)(AddressOf attach_CropLocations, AddressOf detach_CropLocations)

    ' The reference starts with no loaded or assigned value, so CropTypeID may be set freely until
    ' a crop type object is attached.
    Me._Ref_CropType = New EntityRef(Of Ref_CropType)

  End Sub

  ''' <summary>
  ''' This runs when a section is added to PaddockSections. Raising PropertyChanging first records
  ''' this crop as about to change, and the child's reference is then pointed here. The other attach
  ''' handlers below do the same.
  ''' </summary>
  Private Sub attach_PaddockSections(ByVal entity As PaddockSection)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Me
  End Sub

  ''' <summary>
  ''' This runs when a section is removed, and it clears the child's reference to this crop.
  ''' </summary>
  Private Sub detach_PaddockSections(ByVal entity As PaddockSection)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Nothing
  End Sub

  Private Sub attach_LabTests(ByVal entity As LabTest)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Me
  End Sub

  Private Sub detach_LabTests(ByVal entity As LabTest)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Nothing
  End Sub


  Private Sub attach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Me
  End Sub

  Private Sub detach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Nothing
  End Sub

  Private Sub attach_Evaluations(ByVal entity As Evaluation)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Me
  End Sub

  Private Sub detach_Evaluations(ByVal entity As Evaluation)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Nothing
  End Sub


  Private Sub attach_CropLocations(ByVal entity As CropLocation)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Me
  End Sub

  Private Sub detach_CropLocations(ByVal entity As CropLocation)
    Me.SendPropertyChanging()
    entity.Ref_Crop = Nothing
  End Sub


End Class
