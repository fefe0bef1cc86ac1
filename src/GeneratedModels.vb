' Maps three database tables to LINQ to SQL entity classes: a row linking an evaluation to a model
' id, a row linking a soil recommendation to a paddock with audit dates, and a row linking a
' prelogged lab test to a paddock. Each class keeps column values in private fields and exposes
' them through properties. A setter skips a write of an equal value, except an association's first
' assignment; otherwise it raises PropertyChanging before the write and PropertyChanged after it,
' which is how a DataContext tracks edits. Foreign keys appear twice, as an integer column and as
' an EntityRef-backed association. Once the reference is loaded or assigned, the integer can only
' change through the association, which also moves the row between the parents' child collections.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

''' <summary>
''' Only the evaluation side has an association; EvalModelID is a plain integer column with no
''' reference to follow.
''' </summary>
<Table(Name:="dbo.EvaluationEvalModel")> _
Public Class EvaluationEvalModel
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _EvaluationEvalModelID As Integer

    Private _EvaluationID As Integer

    Private _EvalModelID As Integer

    Private _UpdateVer As System.Data.Linq.Binary

    ''' <summary>
    ''' Holds the loaded or assigned parent Evaluation; EvaluationID mirrors its key while it holds
    ''' a value.
    ''' </summary>
    Private _Evaluation As EntityRef(Of Evaluation)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' One shared instance with an empty property name is passed for every PropertyChanging event,
    ''' so listeners learn that the object is about to change but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
        ' Resets the reference to the EntityRef default: no entity and HasLoadedOrAssignedValue
        ' False. This lets EvaluationID be set freely until the association is loaded or assigned.
        Me._Evaluation = Nothing
    End Sub

    ''' <summary>
    ''' The key column is not marked as database-generated, so its value comes from the caller and
    ''' is sent as it stands on insert.
    ''' </summary>
    <Column(Storage:="_EvaluationEvalModelID", DbType:="Int NOT NULL", IsPrimaryKey:=true)> _
    Public Property EvaluationEvalModelID() As Integer
        Get
            Return Me._EvaluationEvalModelID
        End Get
        Set(ByVal value As Integer)
            ' Equal values return early with no events, so assigning the current key does not mark
            ' the entity as changed.
            If ((Me._EvaluationEvalModelID = value)  _
                        = false) Then
                ' PropertyChanging must fire before the field is written so a change tracker
                ' listening to it can still see the old value.
                Me.SendPropertyChanging
                Me._EvaluationEvalModelID = value
                Me.SendPropertyChanged("EvaluationEvalModelID")
            End If
        End Set
    End Property

    <Column(Storage:="_EvaluationID", DbType:="Int NOT NULL")> _
    Public Property EvaluationID() As Integer
        Get
            Return Me._EvaluationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._EvaluationID = value)  _
                        = false) Then
                ' Once the Evaluation reference is loaded or assigned, changing the id directly
                ' would leave it naming a different parent than the reference, so this throws.
                ' Assign the Evaluation property instead, which updates both.
                If Me._Evaluation.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._EvaluationID = value
                Me.SendPropertyChanged("EvaluationID")
            End If
        End Set
    End Property

    <Column(Storage:="_EvalModelID", DbType:="Int NOT NULL")> _
    Public Property EvalModelID() As Integer
        Get
            Return Me._EvalModelID
        End Get
        Set(ByVal value As Integer)
            If ((Me._EvalModelID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EvalModelID = value
                Me.SendPropertyChanged("EvalModelID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateCheck.Never keeps this column out of the concurrency check on update and delete, so a
    ''' stored version that differs from the in-memory one causes no conflict through this column.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Object.Equals is used because Binary is a reference type and either side may be
            ' Nothing; Nothing compared with Nothing counts as equal and raises no events.
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="Evaluation_EvaluationEvalModel", Storage:="_Evaluation", ThisKey:="EvaluationID", OtherKey:="EvaluationID", IsForeignKey:=true)> _
    Public Property Evaluation() As Evaluation
        Get
            ' Returns Nothing when no parent is loaded or assigned.
            Return Me._Evaluation.Entity
        End Get
        Set(ByVal value As Evaluation)
            Dim previousValue As Evaluation = Me._Evaluation.Entity
            ' The second condition lets the first assignment through even when the value equals
            ' the current one. For example, assigning Nothing to a fresh instance still marks the
            ' reference as assigned and raises both events.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Evaluation.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    ' Entity is cleared before this row is removed from the old parent's
                    ' collection. If that removal sets this property back to Nothing, the guard
                    ' above then finds an equal, assigned value and returns instead of recursing.
                    Me._Evaluation.Entity = Nothing
                    previousValue.EvaluationEvalModels.Remove(Me)
                End If
                Me._Evaluation.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    ' Adds this row to the new parent's children and copies the parent's key into
                    ' the field directly. The EvaluationID setter is skipped because it would
                    ' throw now that the reference has a value, and it would raise a second event.
                    value.EvaluationEvalModels.Add(Me)
                    Me._EvaluationID = value.EvaluationID
                Else
                    ' Nothing converts to 0 for an Integer, so clearing the parent leaves
                    ' EvaluationID at 0, not at its old value.
                    Me._EvaluationID = Nothing
                End If
                ' Only the association name is reported; no separate PropertyChanged is raised for
                ' the EvaluationID field changed above.
                Me.SendPropertyChanged("Evaluation")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every property setter in this class routes its notification through this overridable method,
    ''' so a subclass can change or extend it in one place.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' PropertyChangedEvent is the hidden field VB creates behind the event; it is Nothing
        ' while no handler is attached, and in that case no args object is allocated.
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            ' Unlike the changing event, this builds a new args object carrying the property name
            ' on each call.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Two foreign keys, each mirrored by an association, plus a nullable extra key column and creation
''' and modification dates.
''' </summary>
<Table(Name:="dbo.RecommendationSoilMatePaddocks")> _
Public Class RecommendationSoilMatePaddock
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _RecommendationSoilMatePaddockID As Integer

    Private _RecommendationSoilMateID As Integer

    Private _PaddockID As Integer

    ''' <summary>
    ''' Nullable column with no association; nothing in this class ties it to the two foreign keys,
    ''' so it is only stored and loaded.
    ''' </summary>
    Private _Paddock_RecommendationSoilMateID As Nullable(Of Integer)

    Private _CreatedDate As Date

    Private _ModifiedDate As Date

    Private _Paddock As EntityRef(Of Paddock)

    Private _RecommendationSoilMate As EntityRef(Of RecommendationSoilMate)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
        Me._Paddock = Nothing
        Me._RecommendationSoilMate = Nothing
    End Sub

    ''' <summary>
    ''' The database assigns this identity key on insert, and AutoSync.OnInsert copies it back into
    ''' the field afterwards, so it is 0 on a new, unsaved instance.
    ''' </summary>
    <Column(Storage:="_RecommendationSoilMatePaddockID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property RecommendationSoilMatePaddockID() As Integer
        Get
            Return Me._RecommendationSoilMatePaddockID
        End Get
        Set(ByVal value As Integer)
            If ((Me._RecommendationSoilMatePaddockID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RecommendationSoilMatePaddockID = value
                Me.SendPropertyChanged("RecommendationSoilMatePaddockID")
            End If
        End Set
    End Property

    <Column(Storage:="_RecommendationSoilMateID", DbType:="Int NOT NULL")> _
    Public Property RecommendationSoilMateID() As Integer
        Get
            Return Me._RecommendationSoilMateID
        End Get
        Set(ByVal value As Integer)
            If ((Me._RecommendationSoilMateID = value)  _
                        = false) Then
                ' Same rule as EvaluationID: once the RecommendationSoilMate reference is loaded
                ' or assigned, the id must change through that property.
                If Me._RecommendationSoilMate.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RecommendationSoilMateID = value
                Me.SendPropertyChanged("RecommendationSoilMateID")
            End If
        End Set
    End Property

    <Column(Storage:="_PaddockID", DbType:="Int NOT NULL")> _
    Public Property PaddockID() As Integer
        Get
            Return Me._PaddockID
        End Get
        Set(ByVal value As Integer)
            If ((Me._PaddockID = value) _
                      = false) Then
                ' Once Paddock is loaded or assigned, PaddockID must change through that property.
                If Me._Paddock.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._PaddockID = value
                Me.SendPropertyChanged("PaddockID")
            End If
        End Set
    End Property

    <Column(Storage:="_Paddock_RecommendationSoilMateID", DbType:="Int")> _
    Public Property Paddock_RecommendationSoilMateID() As Nullable(Of Integer)
        Get
            Return Me._Paddock_RecommendationSoilMateID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Nullable(Of Integer).Equals treats two Nothing values as equal and Nothing versus a
            ' number as different. Going from Nothing to 5 raises events, but Nothing to Nothing
            ' does not.
            If (Me._Paddock_RecommendationSoilMateID.Equals(value) = false) Then
                Me.SendPropertyChanging()
                Me._Paddock_RecommendationSoilMateID = value
                Me.SendPropertyChanged("Paddock_RecommendationSoilMateID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This class sets neither date. A new instance holds Date.MinValue, which is earlier than the
    ''' first date SQL Server's datetime type can store, so callers must set both dates before
    ''' inserting.
    ''' </summary>
    <Column(Storage:="_CreatedDate", DbType:="DateTime NOT NULL")>
    Public Property CreatedDate() As Date
        Get
            Return Me._CreatedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._CreatedDate = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._CreatedDate = value
                Me.SendPropertyChanged("CreatedDate")
            End If
        End Set
    End Property

    <Column(Storage:="_ModifiedDate", DbType:="DateTime NOT NULL")>
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._ModifiedDate = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Works like the Evaluation association: assigning moves this row from the old paddock's
    ''' RecommendationSoilMatePaddocks to the new one's and copies PaddockID, which becomes 0 when
    ''' the paddock is cleared.
    ''' </summary>
    <Association(Name:="Paddock_RecommendationSoilMatePaddock", Storage:="_Paddock", ThisKey:="PaddockID", OtherKey:="PaddockID", IsForeignKey:=true)>
    Public Property Paddock() As Paddock
        Get
            Return Me._Paddock.Entity
        End Get
        Set(ByVal value As Paddock)
            Dim previousValue As Paddock = Me._Paddock.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Paddock.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Paddock.Entity = Nothing
                    previousValue.RecommendationSoilMatePaddocks.Remove(Me)
                End If
                Me._Paddock.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.RecommendationSoilMatePaddocks.Add(Me)
                    Me._PaddockID = value.PaddockID
                Else
                    Me._PaddockID = Nothing
                End If
                Me.SendPropertyChanged("Paddock")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The same pattern for the recommendation side. The two associations are set independently,
    ''' and each keeps only its own id field in step.
    ''' </summary>
    <Association(Name:="RecommendationSoilMate_RecommendationSoilMatePaddock", Storage:="_RecommendationSoilMate", ThisKey:="RecommendationSoilMateID", OtherKey:="RecommendationSoilMateID", IsForeignKey:=true)>
    Public Property RecommendationSoilMate() As RecommendationSoilMate
        Get
            Return Me._RecommendationSoilMate.Entity
        End Get
        Set(ByVal value As RecommendationSoilMate)
            Dim previousValue As RecommendationSoilMate = Me._RecommendationSoilMate.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._RecommendationSoilMate.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._RecommendationSoilMate.Entity = Nothing
                    previousValue.RecommendationSoilMatePaddocks.Remove(Me)
                End If
                Me._RecommendationSoilMate.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.RecommendationSoilMatePaddocks.Add(Me)
                    Me._RecommendationSoilMateID = value.RecommendationSoilMateID
                Else
                    Me._RecommendationSoilMateID = Nothing
                End If
                Me.SendPropertyChanged("RecommendationSoilMate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same notification helpers as EvaluationEvalModel; each class holds its own shared empty
    ''' changing args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Same structure as RecommendationSoilMatePaddock, without the dates and the nullable column.
''' </summary>
<Table(Name:="dbo.LabTestPreloggedPaddocks")> _
Public Class LabTestPreloggedPaddock
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _LabTestPreloggedPaddockID As Integer

    Private _LabTestPreloggedID As Integer

    Private _PaddockID As Integer

    Private _LabTestPrelogged As EntityRef(Of LabTestPrelogged)

    Private _Paddock As EntityRef(Of Paddock)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
        Me._LabTestPrelogged = Nothing
        Me._Paddock = Nothing
    End Sub

    ''' <summary>
    ''' Identity key filled by the database on insert and copied back, so it reads 0 until the row
    ''' is saved.
    ''' </summary>
    <Column(Storage:="_LabTestPreloggedPaddockID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property LabTestPreloggedPaddockID() As Integer
        Get
            Return Me._LabTestPreloggedPaddockID
        End Get
        Set(ByVal value As Integer)
            If ((Me._LabTestPreloggedPaddockID = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._LabTestPreloggedPaddockID = value
                Me.SendPropertyChanged("LabTestPreloggedPaddockID")
            End If
        End Set
    End Property

    <Column(Storage:="_LabTestPreloggedID", DbType:="Int NOT NULL")> _
    Public Property LabTestPreloggedID() As Integer
        Get
            Return Me._LabTestPreloggedID
        End Get
        Set(ByVal value As Integer)
            If ((Me._LabTestPreloggedID = value)  _
                        = false) Then
                ' Throws once LabTestPrelogged is loaded or assigned; change the link through that
                ' property instead.
                If Me._LabTestPrelogged.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._LabTestPreloggedID = value
                Me.SendPropertyChanged("LabTestPreloggedID")
            End If
        End Set
    End Property

    <Column(Storage:="_PaddockID", DbType:="Int NOT NULL")> _
    Public Property PaddockID() As Integer
        Get
            Return Me._PaddockID
        End Get
        Set(ByVal value As Integer)
            If ((Me._PaddockID = value) _
                        = false) Then
                ' Same guard for the paddock side: after Paddock holds a value, only the Paddock
                ' setter may change this id.
                If Me._Paddock.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._PaddockID = value
                Me.SendPropertyChanged("PaddockID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning moves this row between the LabTestPreloggedPaddocks collections of the old and new
    ''' lab test and keeps LabTestPreloggedID in step, setting it to 0 when cleared.
    ''' </summary>
    <Association(Name:="LabTestPrelogged_LabTestPreloggedPaddock", Storage:="_LabTestPrelogged", ThisKey:="LabTestPreloggedID", OtherKey:="LabTestPreloggedID", IsForeignKey:=true)> _
    Public Property LabTestPrelogged() As LabTestPrelogged
        Get
            Return Me._LabTestPrelogged.Entity
        End Get
        Set(ByVal value As LabTestPrelogged)
            Dim previousValue As LabTestPrelogged = Me._LabTestPrelogged.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._LabTestPrelogged.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._LabTestPrelogged.Entity = Nothing
                    previousValue.LabTestPreloggedPaddocks.Remove(Me)
                End If
                Me._LabTestPrelogged.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.LabTestPreloggedPaddocks.Add(Me)
                    Me._LabTestPreloggedID = value.LabTestPreloggedID
                Else
                    Me._LabTestPreloggedID = Nothing
                End If
                Me.SendPropertyChanged("LabTestPrelogged")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A paddock lists this row in LabTestPreloggedPaddocks, separate from its
    ''' RecommendationSoilMatePaddocks, so the Paddock type is the parent of both paddock link
    ''' classes.
    ''' </summary>
    <Association(Name:="Paddock_LabTestPreloggedPaddock", Storage:="_Paddock", ThisKey:="PaddockID", OtherKey:="PaddockID", IsForeignKey:=true)> _
    Public Property Paddock() As Paddock
        Get
            Return Me._Paddock.Entity
        End Get
        Set(ByVal value As Paddock)
            Dim previousValue As Paddock = Me._Paddock.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Paddock.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Paddock.Entity = Nothing
                    previousValue.LabTestPreloggedPaddocks.Remove(Me)
                End If
                Me._Paddock.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.LabTestPreloggedPaddocks.Add(Me)
                    Me._PaddockID = value.PaddockID
                Else
                    Me._PaddockID = Nothing
                End If
                Me.SendPropertyChanged("Paddock")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Called from every setter before any field write, including the association setters that
    ''' change two fields in one step.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
