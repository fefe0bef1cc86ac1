' Maps one row of the dbo.AdviserEvaluation table for LINQ to SQL, linking an Adviser to an
' Evaluation through two integer keys. Each column setter ignores an equal value; otherwise it
' raises PropertyChanging, stores the value and raises PropertyChanged with the property name. The
' two association properties keep the object reference, the key integer and the parent's
' AdviserEvaluations collection in step. Once an association has been loaded or assigned, its key
' integer can no longer be set directly.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.AdviserEvaluation")>
Public Class AdviserEvaluation
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _AdviserEvaluationID As Integer
    Private _AdviserID As Integer
    Private _EvaluationID As Integer
    Private _DateCreated As Date
    Private _DateModified As Date
    Private _UpdateVer As Binary
    Private _Adviser As EntityRef(Of Adviser)
    Private _Evaluation As EntityRef(Of Evaluation)

    ''' <summary>
    ''' One shared instance with an empty property name is used for every PropertyChanging
    ''' notification, so listeners learn only that this object is about to change, not which
    ''' property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        ' Both references start at their default value, with no entity loaded or assigned, so the
        ' AdviserID and EvaluationID setters accept direct values until an association is set or
        ' loaded.
        Me._Adviser = CType(Nothing, EntityRef(Of Adviser))
        Me._Evaluation = CType(Nothing, EntityRef(Of Evaluation))
    End Sub

    ''' <summary>
    ''' An identity column: the database generates the key on insert and AutoSync.OnInsert reads it
    ''' back into this property afterwards.
    ''' </summary>
    <Column(Storage:="_AdviserEvaluationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserEvaluationID() As Integer
        Get
            Return Me._AdviserEvaluationID
        End Get
        Set(ByVal value As Integer)
            ' The notifications fire only when the value really differs, so assigning the current
            ' value raises no events.
            If ((Me._AdviserEvaluationID = value) = False) Then
                Me.SendPropertyChanging()
                Me._AdviserEvaluationID = value
                Me.SendPropertyChanged("AdviserEvaluationID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateCheck.Never keeps this and the other data columns out of the optimistic concurrency
    ''' check, which relies on UpdateVer instead.
    ''' </summary>
    <Column(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AdviserID = value) = False) Then
                ' After the Adviser reference is loaded or assigned, the key must change through
                ' the Adviser property; changing the integer alone would make it disagree with the
                ' referenced object. EvaluationID below follows the same rule.
                If Me._Adviser.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property

    <Column(Storage:="_EvaluationID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property EvaluationID() As Integer
        Get
            Return Me._EvaluationID
        End Get
        Set(ByVal value As Integer)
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

    <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set(ByVal value As Date)
            If ((Me._DateCreated = value) = False) Then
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
            If ((Me._DateModified = value) = False) Then
                Me.SendPropertyChanging()
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The rowversion is generated by the database and is the version member that updates are
    ''' checked against; AutoSync.Always reloads it after every insert and update.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property UpdateVer() As Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As Binary)
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter clears the old reference before removing this row from the old parent's
    ''' collection, and stores the new reference before adding to the new parent's. Any callback
    ''' from those collections that sets this property again therefore finds it already equal and
    ''' returns.
    ''' </summary>
    <Association(Name:="Adviser_AdviserEvaluation", Storage:="_Adviser", ThisKey:="AdviserID", OtherKey:="AdviserID", IsForeignKey:=True)>
    Public Property Adviser() As Adviser
        Get
            Return Me._Adviser.Entity
        End Get
        Set(ByVal value As Adviser)
            Dim previousValue As Adviser = Me._Adviser.Entity
            ' The second test lets a first assignment through even when it is Nothing, which marks
            ' the reference as assigned so that AdviserID starts refusing direct changes.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Adviser.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Adviser.Entity = Nothing
                    previousValue.AdviserEvaluations.Remove(Me)
                End If
                Me._Adviser.Entity = value
                If ((value Is Nothing) = False) Then
                    value.AdviserEvaluations.Add(Me)
                    ' Written to the field because the AdviserID setter would now throw; moving
                    ' from an Adviser with key 5 to one with key 9 leaves _AdviserID at 9.
                    Me._AdviserID = value.AdviserID
                Else
                    ' Clearing the reference resets the key to 0, the Integer default.
                    Me._AdviserID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Adviser")
            End If
        End Set
    End Property

    <Association(Name:="Evaluation_AdviserEvaluation", Storage:="_Evaluation", ThisKey:="EvaluationID", OtherKey:="EvaluationID", IsForeignKey:=True)>
    Public Property Evaluation() As Evaluation
        Get
            Return Me._Evaluation.Entity
        End Get
        Set(ByVal value As Evaluation)
            ' Same steps as Adviser: a Nothing value leaves EvaluationID at 0, and the old parent
            ' drops this row before the new one adds it.
            Dim previousValue As Evaluation = Me._Evaluation.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Evaluation.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Evaluation.Entity = Nothing
                    previousValue.AdviserEvaluations.Remove(Me)
                End If
                Me._Evaluation.Entity = value
                If ((value Is Nothing) = False) Then
                    value.AdviserEvaluations.Add(Me)
                    Me._EvaluationID = value.EvaluationID
                Else
                    Me._EvaluationID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Evaluation")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raised before a field is overwritten, so a listener such as a DataContext can capture the
    ''' old values first.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Each notification carries the exact property name, so data binding can refresh just that
    ''' property.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
