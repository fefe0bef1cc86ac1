''' <summary>
''' Row of dbo.RecommendationEvaluation: the recommendation made from one Evaluation of one LabTest,
''' for one PaddockSection and one crop, with its analytes, blend rates and ryegrass links.
''' </summary>
<Table(Name:="dbo.RecommendationEvaluation")> _
Public Class RecommendationEvaluation
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A single reused instance with an empty name. Every PropertyChanging raise from this class
    ''' passes it, whichever of the nine properties is changing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Set by the database on insert, and 0 until then.
    ''' </summary>
    Private _RecommendationEvaluationID As Integer

    ''' <summary>
    ''' This field and the next three are raw foreign keys. Each has a matching EntityRef below, and
    ''' its setter refuses a change once that reference is in use.
    ''' </summary>
    Private _EvaluationID As Integer

    Private _LabTestID As Integer

    Private _PaddockSectionID As Integer

    Private _CropID As Integer

    ''' <summary>
    ''' Each of these four references has a setter that writes into its paired key field, so a key
    ''' and its reference normally agree.
    ''' </summary>
    Private _Evaluation As EntityRef(Of Evaluation)

    Private _LabTest As EntityRef(Of LabTest)

    Private _PaddockSection As EntityRef(Of PaddockSection)

    Private _Ref_Crop As EntityRef(Of Ref_Crop)

    ''' <summary>
    ''' These four child collections use OtherKey RecommendationEvaluationID. Their callbacks point
    ''' each added child back at this row.
    ''' </summary>
    Private _RecommendationBlendRates As EntitySet(Of RecommendationBlendRate)

    Private _RecommendationBlendActualRates As EntitySet(Of RecommendationBlendActualRate)

    Private _RecommendationEvaluationAnalytes As EntitySet(Of RecommendationEvaluationAnalyte)

    Private _RecommendationEvaluationRyegrassNSLinks As EntitySet(Of RecommendationEvaluationRyegrassNSLink)

    ''' <summary>
    ''' The constructor runs for new rows and for rows LINQ to SQL loads. The four references start
    ''' empty, and each set is wired to its attach and detach pair before any member is touched.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._Evaluation = New EntityRef(Of Evaluation)
        Me._LabTest = New EntityRef(Of LabTest)
        Me._PaddockSection = New EntityRef(Of PaddockSection)
        Me._Ref_Crop = New EntityRef(Of Ref_Crop)
        Me._RecommendationBlendRates = New EntitySet(Of RecommendationBlendRate)(AddressOf Me.attach_RecommendationBlendRates, AddressOf Me.detach_RecommendationBlendRates)
        Me._RecommendationBlendActualRates = New EntitySet(Of RecommendationBlendActualRate)(AddressOf Me.attach_RecommendationBlendActualRates, AddressOf Me.detach_RecommendationBlendActualRates)
        Me._RecommendationEvaluationAnalytes = New EntitySet(Of RecommendationEvaluationAnalyte)(AddressOf Me.attach_RecommendationEvaluationAnalytes, AddressOf Me.detach_RecommendationEvaluationAnalytes)
        Me._RecommendationEvaluationRyegrassNSLinks = New EntitySet(Of RecommendationEvaluationRyegrassNSLink)(AddressOf Me.attach_RecommendationEvaluationRyegrassNSLinks, AddressOf Me.detach_RecommendationEvaluationRyegrassNSLinks)
    End Sub

    ''' <summary>
    ''' IsDbGenerated plus AutoSync.OnInsert means the identity the database assigns is read back
    ''' after insert. Children attached before the submit only get a real key value from that point.
    ''' </summary>
    <Column(Storage:="_RecommendationEvaluationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
    Public Property RecommendationEvaluationID() As Integer
        Get
            Return Me._RecommendationEvaluationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._RecommendationEvaluationID = value) = False) Then
                Me.SendPropertyChanging()
                Me._RecommendationEvaluationID = value
                Me.SendPropertyChanged("RecommendationEvaluationID")
            End If
        End Set
    End Property

    <Column(Storage:="_EvaluationID", DbType:="Int NOT NULL")>
    Public Property EvaluationID() As Integer
        Get
            Return Me._EvaluationID
        End Get
        Set(ByVal value As Integer)
            ' Setting EvaluationID from 3 to 5 works while the Evaluation reference is untouched.
            ' After Evaluation has been loaded or assigned, the same change throws
            ' ForeignKeyReferenceAlreadyHasValueException. Writing the value already held does
            ' neither.
            If ((Me._EvaluationID = value) = False) Then
                If Me._Evaluation.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._EvaluationID = value
                Me.SendPropertyChanged("EvaluationID")
            End If
        End Set
    End Property

    <Column(Storage:="_LabTestID", DbType:="Int NOT NULL")>
    Public Property LabTestID() As Integer
        Get
            Return Me._LabTestID
        End Get
        Set(ByVal value As Integer)
            ' The guard here looks at _LabTest, not _Evaluation, so each key is locked only by its
            ' own reference.
            If ((Me._LabTestID = value) = False) Then
                If Me._LabTest.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LabTestID = value
                Me.SendPropertyChanged("LabTestID")
            End If
        End Set
    End Property

    <Column(Storage:="_PaddockSectionID", DbType:="Int NOT NULL")>
    Public Property PaddockSectionID() As Integer
        Get
            Return Me._PaddockSectionID
        End Get
        Set(ByVal value As Integer)
            ' The same rule applies for the paddock section. Assign PaddockSection rather than its
            ' ID once the reference has been used.
            If ((Me._PaddockSectionID = value) = False) Then
                If Me._PaddockSection.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._PaddockSectionID = value
                Me.SendPropertyChanged("PaddockSectionID")
            End If
        End Set
    End Property

    <Column(Storage:="_CropID", DbType:="Int NOT NULL")>
    Public Property CropID() As Integer
        Get
            Return Me._CropID
        End Get
        Set(ByVal value As Integer)
            ' The key is named CropID, but the guarding reference is _Ref_Crop, which the
            ' association maps CropID to CropID.
            If ((Me._CropID = value) = False) Then
                If Me._Ref_Crop.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._CropID = value
                Me.SendPropertyChanged("CropID")
            End If
        End Set
    End Property

    <Association(Name:="Evaluation_RecommendationEvaluation", Storage:="_Evaluation", ThisKey:="EvaluationID", OtherKey:="EvaluationID", IsForeignKey:=True)>
    Public Property Evaluation() As Evaluation
        Get
            Return Me._Evaluation.Entity
        End Get
        Set(ByVal value As Evaluation)
            Dim previousValue As Evaluation = Me._Evaluation.Entity
            ' Continues when the Evaluation really changes, or when the reference was never loaded
            ' or assigned. This lets an initial assignment of Nothing mark it as assigned.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Evaluation.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The entity is cleared first so that a callback from the old parent's Remove
                ' finds Nothing already stored and stops, rather than re-entering the removal.
                If (Not (previousValue) Is Nothing) Then
                    Me._Evaluation.Entity = Nothing
                    previousValue.RecommendationEvaluations.Remove(Me)
                End If
                Me._Evaluation.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Given an Evaluation whose EvaluationID is 12, _EvaluationID becomes 12
                    ' directly in the field. Listeners get a PropertyChanged for Evaluation only,
                    ' not for EvaluationID.
                    value.RecommendationEvaluations.Add(Me)
                    Me._EvaluationID = value.EvaluationID
                Else
                    ' Assigning Nothing resets the key to 0 rather than keeping the old parent's
                    ' ID.
                    Me._EvaluationID = 0
                End If
                Me.SendPropertyChanged("Evaluation")
            End If
        End Set
    End Property

    <Association(Name:="LabTest_RecommendationEvaluation", Storage:="_LabTest", ThisKey:="LabTestID", OtherKey:="LabTestID", IsForeignKey:=True)>
    Public Property LabTest() As LabTest
        Get
            Return Me._LabTest.Entity
        End Get
        Set(ByVal value As LabTest)
            Dim previousValue As LabTest = Me._LabTest.Entity
            ' The lab test link keeps the same order: unhook from the old LabTest's collection,
            ' store the new entity, then join the new collection and copy its key.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._LabTest.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._LabTest.Entity = Nothing
                    previousValue.RecommendationEvaluations.Remove(Me)
                End If
                Me._LabTest.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationEvaluations.Add(Me)
                    ' If the LabTest is new and not yet submitted, its LabTestID is still 0 here.
                    ' The field takes 0 until this row's key is refreshed.
                    Me._LabTestID = value.LabTestID
                Else
                    Me._LabTestID = 0
                End If
                Me.SendPropertyChanged("LabTest")
            End If
        End Set
    End Property

    <Association(Name:="PaddockSection_RecommendationEvaluation", Storage:="_PaddockSection", ThisKey:="PaddockSectionID", OtherKey:="PaddockSectionID", IsForeignKey:=True)>
    Public Property PaddockSection() As PaddockSection
        Get
            Return Me._PaddockSection.Entity
        End Get
        Set(ByVal value As PaddockSection)
            Dim previousValue As PaddockSection = Me._PaddockSection.Entity
            ' A RecommendationEvaluation sits in four parent collections at once, one per
            ' reference. Moving it to another section touches only the section sets.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._PaddockSection.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._PaddockSection.Entity = Nothing
                    previousValue.RecommendationEvaluations.Remove(Me)
                End If
                Me._PaddockSection.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationEvaluations.Add(Me)
                    ' The key is copied without going through PaddockSectionID's setter, so that
                    ' setter's exception is never raised by this path.
                    Me._PaddockSectionID = value.PaddockSectionID
                Else
                    Me._PaddockSectionID = 0
                End If
                Me.SendPropertyChanged("PaddockSection")
            End If
        End Set
    End Property

    <Association(Name:="Ref_Crop_RecommendationEvaluation", Storage:="_Ref_Crop", ThisKey:="CropID", OtherKey:="CropID", IsForeignKey:=True)>
    Public Property Ref_Crop() As Ref_Crop
        Get
            Return Me._Ref_Crop.Entity
        End Get
        Set(ByVal value As Ref_Crop)
            Dim previousValue As Ref_Crop = Me._Ref_Crop.Entity
            ' When Nothing replaces Nothing on a reference that is already assigned, the condition
            ' is false and no events fire.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Ref_Crop.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Crop.Entity = Nothing
                    previousValue.RecommendationEvaluations.Remove(Me)
                End If
                Me._Ref_Crop.Entity = value
                If (Not (value) Is Nothing) Then
                    value.RecommendationEvaluations.Add(Me)
                    ' A Ref_Crop with CropID 4 leaves _CropID at 4, and the change is announced
                    ' under the name Ref_Crop.
                    Me._CropID = value.CropID
                Else
                    Me._CropID = 0
                End If
                Me.SendPropertyChanged("Ref_Crop")
            End If
        End Set
    End Property

    <Association(Name:="RecommendationEvaluation_RecommendationBlendRate", Storage:="_RecommendationBlendRates", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID")>
    Public Property RecommendationBlendRates() As EntitySet(Of RecommendationBlendRate)
        Get
            Return Me._RecommendationBlendRates
        End Get
        Set(ByVal value As EntitySet(Of RecommendationBlendRate))
            ' Assign swaps in the given rows. Each one passes through the attach or detach
            ' callbacks below, which set or clear its RecommendationEvaluation.
            Me._RecommendationBlendRates.Assign(value)
        End Set
    End Property

    <Association(Name:="RecommendationEvaluation_RecommendationBlendActualRate", Storage:="_RecommendationBlendActualRates", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID")>
    Public Property RecommendationBlendActualRates() As EntitySet(Of RecommendationBlendActualRate)
        Get
            Return Me._RecommendationBlendActualRates
        End Get
        Set(ByVal value As EntitySet(Of RecommendationBlendActualRate))
            ' This collection is separate from RecommendationBlendRates, although both are keyed
            ' on RecommendationEvaluationID.
            Me._RecommendationBlendActualRates.Assign(value)
        End Set
    End Property

    <Association(Name:="RecommendationEvaluation_RecommendationEvaluationAnalyte", Storage:="_RecommendationEvaluationAnalytes", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID")>
    Public Property RecommendationEvaluationAnalytes() As EntitySet(Of RecommendationEvaluationAnalyte)
        Get
            Return Me._RecommendationEvaluationAnalytes
        End Get
        Set(ByVal value As EntitySet(Of RecommendationEvaluationAnalyte))
            ' Analyte rows link here through the same key as the two rate sets.
            Me._RecommendationEvaluationAnalytes.Assign(value)
        End Set
    End Property

    <Association(Name:="RecommendationEvaluation_RecommendationEvaluationRyegrassNSLink", Storage:="_RecommendationEvaluationRyegrassNSLinks", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID")>
    Public Property RecommendationEvaluationRyegrassNSLinks() As EntitySet(Of RecommendationEvaluationRyegrassNSLink)
        Get
            Return Me._RecommendationEvaluationRyegrassNSLinks
        End Get
        Set(ByVal value As EntitySet(Of RecommendationEvaluationRyegrassNSLink))
            ' Ryegrass link rows attach through the same callback pattern.
            Me._RecommendationEvaluationRyegrassNSLinks.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The changing event always carries the shared empty-name args and fires only when someone is
    ''' subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A fresh args object is created per raise, carrying the property name passed in, such as
    ''' LabTest or CropID.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The notice comes first so that this row is recorded as changing before the child's reference
    ''' moves. The child's own setter then sets its foreign key.
    ''' </summary>
    Private Sub attach_RecommendationBlendRates(ByVal entity As RecommendationBlendRate)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Me
    End Sub

    ''' <summary>
    ''' Removal from the set clears the child's reference. Key handling is left to the child's
    ''' setter.
    ''' </summary>
    Private Sub detach_RecommendationBlendRates(ByVal entity As RecommendationBlendRate)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Nothing
    End Sub

    ''' <summary>
    ''' An actual rate added to the set is pointed back at this evaluation.
    ''' </summary>
    Private Sub attach_RecommendationBlendActualRates(ByVal entity As RecommendationBlendActualRate)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Me
    End Sub

    ''' <summary>
    ''' Dropping an actual rate here clears its RecommendationEvaluation.
    ''' </summary>
    Private Sub detach_RecommendationBlendActualRates(ByVal entity As RecommendationBlendActualRate)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Nothing
    End Sub

    ''' <summary>
    ''' An analyte added to the set gets this row as its parent.
    ''' </summary>
    Private Sub attach_RecommendationEvaluationAnalytes(ByVal entity As RecommendationEvaluationAnalyte)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Me
    End Sub

    ''' <summary>
    ''' A removed analyte has its parent cleared.
    ''' </summary>
    Private Sub detach_RecommendationEvaluationAnalytes(ByVal entity As RecommendationEvaluationAnalyte)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Nothing
    End Sub

    ''' <summary>
    ''' A ryegrass link added to the set gets this row as its RecommendationEvaluation.
    ''' </summary>
    Private Sub attach_RecommendationEvaluationRyegrassNSLinks(ByVal entity As RecommendationEvaluationRyegrassNSLink)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Me
    End Sub

    ''' <summary>
    ''' Detaching a ryegrass link clears its back reference through its own setter.
    ''' </summary>
    Private Sub detach_RecommendationEvaluationRyegrassNSLinks(ByVal entity As RecommendationEvaluationRyegrassNSLink)
        Me.SendPropertyChanging()
        entity.RecommendationEvaluation = Nothing
    End Sub
End Class
