' Maps each row of the dbo.Evaluation table to an object that LINQ to SQL can track and persist,
' and is compiled only when the Config constant is not "Samples". Scalar properties keep column
' values in private backing fields. Each setter raises PropertyChanging before a real change and
' PropertyChanged after it, so a DataContext can snapshot the old state and mark the entity dirty.
' Six EntitySet collections hold child rows that refer to EvaluationID, and an EntityRef holds the
' parent crop reached through CropID. The attach and detach callbacks and the Ref_Crop setter keep
' both sides of each relationship in step, so adding a child to a collection also points that
' child back at this evaluation.
#If Config <> "Samples" Then
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.ComponentModel


<Table(Name:="dbo.Evaluation")> _
Public Class Evaluation
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared argument object with an empty property name serves every PropertyChanging call,
    ''' which avoids an allocation per change; the empty name only signals that something on the
    ''' entity is about to change, and that is enough for change tracking to take its snapshot.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _EvaluationID As Integer

    Private _EvaluationRef As String

    Private _EvaluationName As String

    Private _CropID As Integer

    Private _SampleTypeID As Integer

    Private _DateLastUpdate As System.Nullable(Of Date)

    Private _MaintainedByUserID As Integer

    Private _Active As Boolean

    Private _TypicalYield As String

    Private _ReferenceDetails As String

    Private _UpdateVer As System.Data.Linq.Binary

    Private _IsDevelopment As Boolean

    Private _IsTemplate As Boolean

    ''' <summary>
    ''' Child collections keyed on EvaluationID; each starts empty and is filled from the database
    ''' or through the association properties further down.
    ''' </summary>
    Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)

    Private _RecommendationEvaluations As EntitySet(Of RecommendationEvaluation)

    Private _EvaluationEvalModels As EntitySet(Of EvaluationEvalModel)

    Private _EvaluationAnalyteRanges As EntitySet(Of EvaluationAnalyteRange)

    Private _AdviserEvaluations As EntitySet(Of AdviserEvaluation)

    Private _EvaluationEnterprises As EntitySet(Of EvaluationEnterprise)

    ''' <summary>
    ''' Holds the parent crop row, whose key must agree with CropID; the CropID and Ref_Crop setters
    ''' together keep that pairing consistent.
    ''' </summary>
    Private _Ref_Crop As EntityRef(Of Ref_Crop)

    ''' <summary>
    ''' Each EntitySet is built with this object's attach and detach callbacks, so Add and Remove on
    ''' a collection also rewrite the child's Evaluation reference rather than changing membership
    ''' on one side only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
        Me._RecommendationEvaluations = New EntitySet(Of RecommendationEvaluation)(AddressOf Me.attach_RecommendationEvaluations, AddressOf Me.detach_RecommendationEvaluations)
        Me._EvaluationEvalModels = New EntitySet(Of EvaluationEvalModel)(AddressOf Me.attach_EvaluationEvalModels, AddressOf Me.detach_EvaluationEvalModels)
        Me._EvaluationAnalyteRanges = New EntitySet(Of EvaluationAnalyteRange)(AddressOf Me.attach_EvaluationAnalyteRanges, AddressOf Me.detach_EvaluationAnalyteRanges)
        Me._AdviserEvaluations = New EntitySet(Of AdviserEvaluation)(AddressOf Me.attach_AdviserEvaluations, AddressOf Me.detach_AdviserEvaluations)
        Me._EvaluationEnterprises = New EntitySet(Of EvaluationEnterprise)(AddressOf Me.attach_EvaluationEnterprises, AddressOf Me.detach_EvaluationEnterprises)
        ' Starts with no loaded or assigned value, which is what allows CropID to be set directly
        ' until a crop is loaded or assigned.
        Me._Ref_Crop = New EntityRef(Of Ref_Crop)
    End Sub

    ''' <summary>
    ''' Primary key with no identity or database-generated flag, so the caller must supply a unique
    ''' value before the row is inserted.
    ''' </summary>
    <Column(Storage:="_EvaluationID", DbType:="Int NOT NULL", IsPrimaryKey:=true)> _
    Public Property EvaluationID() As Integer
        Get
            Return Me._EvaluationID
        End Get
        Set(ByVal value As Integer)
            ' The equality test skips both notifications when the value is unchanged, so writing
            ' the same value back does not mark the entity as modified; every scalar setter below
            ' follows this pattern.
            If ((Me._EvaluationID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EvaluationID = value
                Me.SendPropertyChanged("EvaluationID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column requires a non-null value of at most 15 characters; the setter checks neither, so
    ''' the database rejects a violation when changes are submitted.
    ''' </summary>
    <Column(Storage:="_EvaluationRef", DbType:="VarChar(15) NOT NULL", CanBeNull:=false)> _
    Public Property EvaluationRef() As String
        Get
            Return Me._EvaluationRef
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals overload treats two Nothing values as equal and compares
            ' ordinally and case-sensitively, so changing only the letter case still counts as a
            ' change.
            If (String.Equals(Me._EvaluationRef, value) = false) Then
                Me.SendPropertyChanging
                Me._EvaluationRef = value
                Me.SendPropertyChanged("EvaluationRef")
            End If
        End Set
    End Property

    <Column(Storage:="_EvaluationName", DbType:="VarChar(80) NOT NULL", CanBeNull:=false)> _
    Public Property EvaluationName() As String
        Get
            Return Me._EvaluationName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._EvaluationName, value) = false) Then
                Me.SendPropertyChanging
                Me._EvaluationName = value
                Me.SendPropertyChanged("EvaluationName")
            End If
        End Set
    End Property

    <Column(Storage:="_CropID", DbType:="Int NOT NULL")> _
    Public Property CropID() As Integer
        Get
            Return Me._CropID
        End Get
        Set(ByVal value As Integer)
            ' The throw sits inside the change test, so writing the current CropID again is
            ' allowed even after the crop reference has a value.
            If ((Me._CropID = value)  _
                        = false) Then
                ' Once Ref_Crop has been loaded or assigned, changing the raw key would leave the
                ' key and the referenced crop disagreeing, so the setter throws instead; to change
                ' crops after that point, assign Ref_Crop.
                If Me._Ref_Crop.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CropID = value
                Me.SendPropertyChanged("CropID")
            End If
        End Set
    End Property

    <Column(Storage:="_SampleTypeID", DbType:="Int NOT NULL")> _
    Public Property SampleTypeID() As Integer
        Get
            Return Me._SampleTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._SampleTypeID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SampleTypeID = value
                Me.SendPropertyChanged("SampleTypeID")
            End If
        End Set
    End Property

    <Column(Storage:="_DateLastUpdate", DbType:="DateTime")> _
    Public Property DateLastUpdate() As System.Nullable(Of Date)
        Get
            Return Me._DateLastUpdate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            ' Nullable Equals treats two empty values as equal and an empty value and a set value
            ' as different, so clearing a set date to Nothing still raises both notifications.
            If (Me._DateLastUpdate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._DateLastUpdate = value
                Me.SendPropertyChanged("DateLastUpdate")
            End If
        End Set
    End Property

    <Column(Storage:="_MaintainedByUserID", DbType:="Int NOT NULL")> _
    Public Property MaintainedByUserID() As Integer
        Get
            Return Me._MaintainedByUserID
        End Get
        Set(ByVal value As Integer)
            If ((Me._MaintainedByUserID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MaintainedByUserID = value
                Me.SendPropertyChanged("MaintainedByUserID")
            End If
        End Set
    End Property

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")> _
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property

    <Column(Storage:="_TypicalYield", DbType:="VarChar(50)")> _
    Public Property TypicalYield() As String
        Get
            Return Me._TypicalYield
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._TypicalYield, value) = false) Then
                Me.SendPropertyChanging
                Me._TypicalYield = value
                Me.SendPropertyChanged("TypicalYield")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateCheck.Never leaves this Text column out of the WHERE clause LINQ to SQL builds for
    ''' optimistic concurrency on update, so concurrent edits to it are not detected through its
    ''' value.
    ''' </summary>
    <Column(Storage:="_ReferenceDetails", DbType:="Text", UpdateCheck:=UpdateCheck.Never)> _
    Public Property ReferenceDetails() As String
        Get
            Return Me._ReferenceDetails
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ReferenceDetails, value) = false) Then
                Me.SendPropertyChanging
                Me._ReferenceDetails = value
                Me.SendPropertyChanged("ReferenceDetails")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Eight-byte binary mapped as an ordinary column: it carries no version or database-generated
    ''' flag, so it is read and written like other data, and UpdateCheck.Never keeps it out of
    ''' concurrency comparisons.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Object.Equals defers to Binary's own equality when both values are set, which
            ' compares contents, so an identical byte sequence from another query does not count
            ' as a change.
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Column(Storage:="_IsDevelopment", DbType:="Bit NOT NULL")> _
    Public Property IsDevelopment() As Boolean
        Get
            Return Me._IsDevelopment
        End Get
        Set(ByVal value As Boolean)
            If ((Me._IsDevelopment = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IsDevelopment = value
                Me.SendPropertyChanged("IsDevelopment")
            End If
        End Set
    End Property

    <Column(Storage:="_IsTemplate", DbType:="Bit NOT NULL")> _
    Public Property IsTemplate() As Boolean
        Get
            Return Me._IsTemplate
        End Get
        Set(ByVal value As Boolean)
            If ((Me._IsTemplate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IsTemplate = value
                Me.SendPropertyChanged("IsTemplate")
            End If
        End Set
    End Property

    <Association(Name:="Evaluation_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="EvaluationID", OtherKey:="EvaluationID")> _
    Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
        Get
            Return Me._LabTestPreloggeds
        End Get
        Set(ByVal value As EntitySet(Of LabTestPrelogged))
            ' Assign replaces the contents of the existing set rather than the set object, so the
            ' attach and detach callbacks fire for the items involved and the children's
            ' back-references stay consistent; the other collection setters work the same way.
            Me._LabTestPreloggeds.Assign(value)
        End Set
    End Property

    <Association(Name:="Evaluation_RecommendationEvaluation", Storage:="_RecommendationEvaluations", ThisKey:="EvaluationID", OtherKey:="EvaluationID")> _
    Public Property RecommendationEvaluations() As EntitySet(Of RecommendationEvaluation)
        Get
            Return Me._RecommendationEvaluations
        End Get
        Set(ByVal value As EntitySet(Of RecommendationEvaluation))
            Me._RecommendationEvaluations.Assign(value)
        End Set
    End Property

    <Association(Name:="Evaluation_EvaluationEvalModel", Storage:="_EvaluationEvalModels", ThisKey:="EvaluationID", OtherKey:="EvaluationID")> _
    Public Property EvaluationEvalModels() As EntitySet(Of EvaluationEvalModel)
        Get
            Return Me._EvaluationEvalModels
        End Get
        Set(ByVal value As EntitySet(Of EvaluationEvalModel))
            Me._EvaluationEvalModels.Assign(value)
        End Set
    End Property

    <Association(Name:="Evaluation_EvaluationAnalyteRange", Storage:="_EvaluationAnalyteRanges", ThisKey:="EvaluationID", OtherKey:="EvaluationID")> _
    Public Property EvaluationAnalyteRanges() As EntitySet(Of EvaluationAnalyteRange)
        Get
            Return Me._EvaluationAnalyteRanges
        End Get
        Set(ByVal value As EntitySet(Of EvaluationAnalyteRange))
            Me._EvaluationAnalyteRanges.Assign(value)
        End Set
    End Property

    <Association(Name:="Evaluation_AdviserEvaluation", Storage:="_AdviserEvaluations", ThisKey:="EvaluationID", OtherKey:="EvaluationID")> _
    Public Property AdviserEvaluations() As EntitySet(Of AdviserEvaluation)
        Get
            Return Me._AdviserEvaluations
        End Get
        Set(ByVal value As EntitySet(Of AdviserEvaluation))
            Me._AdviserEvaluations.Assign(value)
        End Set
    End Property

    <Association(Name:="Evaluation_EvaluationEnterprise", Storage:="_EvaluationEnterprises", ThisKey:="EvaluationID", OtherKey:="EvaluationID")> _
    Public Property EvaluationEnterprises() As EntitySet(Of EvaluationEnterprise)
        Get
            Return Me._EvaluationEnterprises
        End Get
        Set(ByVal value As EntitySet(Of EvaluationEnterprise))
            Me._EvaluationEnterprises.Assign(value)
        End Set
    End Property

    <Association(Name:="Ref_Crop_Evaluation", Storage:="_Ref_Crop", ThisKey:="CropID", OtherKey:="CropID", IsForeignKey:=true)> _
    Public Property Ref_Crop() As Ref_Crop
        Get
            Return Me._Ref_Crop.Entity
        End Get
        Set(ByVal value As Ref_Crop)
            Dim previousValue As Ref_Crop = Me._Ref_Crop.Entity
            ' The setter also runs when the reference has never been loaded or assigned, so even
            ' assigning Nothing to an untouched reference marks it as assigned and resets CropID.
            If (((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Ref_Crop.HasLoadedOrAssignedValue = false)) _
                        = true) Then
                Me.SendPropertyChanging
                ' For example, moving from crop A to crop B first clears the reference and removes
                ' this evaluation from A.Evaluations, then stores B, adds this evaluation to
                ' B.Evaluations and copies B's CropID into the backing field.
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' The reference is cleared before Remove is called, so any callback triggered
                    ' by Remove that reads or assigns this property finds no previous value left
                    ' to unwind.
                    Me._Ref_Crop.Entity = Nothing
                    previousValue.Evaluations.Remove(Me)
                End If
                Me._Ref_Crop.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.Evaluations.Add(Me)
                    ' Writes the backing field directly, because the CropID setter would throw now
                    ' that the reference holds a value.
                    Me._CropID = value.CropID
                Else
                    ' With no crop, the key falls back to 0.
                    Me._CropID = 0
                End If
                Me.SendPropertyChanged("Ref_Crop")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises the event only when there are subscribers; PropertyChangingEvent is the delegate
    ''' field Visual Basic creates for the event, and the method is Overridable so a subclass can
    ''' hook every change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing notification, each call builds new arguments that carry the property
    ''' name, so listeners can tell which member changed; the Ref_Crop setter passes the navigation
    ''' property name rather than CropID.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Called by the EntitySet when an item is added; raising PropertyChanging first lets change
    ''' tracking record this parent before the child is pointed back at this evaluation.
    ''' </summary>
    Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
        Me.SendPropertyChanging
        entity.Evaluation = Me
    End Sub

    ''' <summary>
    ''' Called when an item is removed; it clears the child's back-reference but does not delete the
    ''' child row.
    ''' </summary>
    Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
        Me.SendPropertyChanging
        entity.Evaluation = CType(Nothing,Evaluation)
    End Sub

    ''' <summary>
    ''' The recommendation, model, analyte-range, adviser and enterprise collections below use the
    ''' same attach and detach pairing, which keeps collection membership and each child's
    ''' Evaluation property consistent.
    ''' </summary>
    Private Sub attach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
        Me.SendPropertyChanging
        entity.Evaluation = Me
    End Sub

    Private Sub detach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
        Me.SendPropertyChanging
        entity.Evaluation = CType(Nothing,Evaluation)
    End Sub

    Private Sub attach_EvaluationEvalModels(ByVal entity As EvaluationEvalModel)
        Me.SendPropertyChanging
        entity.Evaluation = Me
    End Sub

    Private Sub detach_EvaluationEvalModels(ByVal entity As EvaluationEvalModel)
        Me.SendPropertyChanging
        entity.Evaluation = CType(Nothing,Evaluation)
    End Sub

    Private Sub attach_EvaluationAnalyteRanges(ByVal entity As EvaluationAnalyteRange)
        Me.SendPropertyChanging
        entity.Evaluation = Me
    End Sub

    Private Sub detach_EvaluationAnalyteRanges(ByVal entity As EvaluationAnalyteRange)
        Me.SendPropertyChanging
        entity.Evaluation = CType(Nothing,Evaluation)
    End Sub

    Private Sub attach_AdviserEvaluations(ByVal entity As AdviserEvaluation)
        Me.SendPropertyChanging
        entity.Evaluation = Me
    End Sub

    Private Sub detach_AdviserEvaluations(ByVal entity As AdviserEvaluation)
        Me.SendPropertyChanging
        entity.Evaluation = CType(Nothing,Evaluation)
    End Sub

    Private Sub attach_EvaluationEnterprises(ByVal entity As EvaluationEnterprise)
        Me.SendPropertyChanging
        entity.Evaluation = Me
    End Sub

    Private Sub detach_EvaluationEnterprises(ByVal entity As EvaluationEnterprise)
        Me.SendPropertyChanging
        entity.Evaluation = CType(Nothing,Evaluation)
    End Sub
End Class
#End If
