' Maps one row of dbo.AdviserEvaluationModelParameter for LINQ to SQL, tying an Adviser to an
' EvaluationModelParameter through two foreign keys. Each key comes as a pair: an integer column
' property and an EntityRef-backed reference property. Column setters write straight to the
' private fields, wrapped by SendPropertyChanging and SendPropertyChanged, and only when the value
' differs. Setting either reference rewires the matching parent's AdviserEvaluationModelParameters
' collection and overwrites the key field. After that, the integer key can no longer be changed
' directly.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.AdviserEvaluationModelParameter")> _
Public Class AdviserEvaluationModelParameter
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Reused for every PropertyChanging raise; its empty name tells listeners only that the object
    ''' is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _AdviserEvaluationModelParameterID As Integer

    Private _AdviserID As Integer

    Private _EvaluationModelParameterID As Integer

    Private _DateCreated As Date

    Private _DateModified As Date

    Private _UpdateVer As System.Data.Linq.Binary

    ''' <summary>
    ''' Both EntityRef holders start empty in the constructor; until one is loaded or assigned, its
    ''' integer key can be set freely.
    ''' </summary>
    Private _Adviser As EntityRef(Of Adviser)

    Private _EvaluationModelParameter As EntityRef(Of EvaluationModelParameter)

    Public Sub New()
        MyBase.New()
        Me._Adviser = New EntityRef(Of Adviser)
        Me._EvaluationModelParameter = New EntityRef(Of EvaluationModelParameter)
    End Sub

    ''' <summary>
    ''' Identity primary key: the database assigns it and AutoSync.OnInsert reads it back after the
    ''' insert, replacing whatever the field held before.
    ''' </summary>
    <Column(Storage:="_AdviserEvaluationModelParameterID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY",
        IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserEvaluationModelParameterID() As Integer
        Get
            Return Me._AdviserEvaluationModelParameterID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AdviserEvaluationModelParameterID = value) = False) Then
                Me.SendPropertyChanging()
                Me._AdviserEvaluationModelParameterID = value
                Me.SendPropertyChanged("AdviserEvaluationModelParameterID")
            End If
        End Set
    End Property

    <Column(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set(ByVal value As Integer)
            ' Guard order matters: an unchanged value returns with no events and no exception.
            ' Only a real change is checked against a loaded or assigned Adviser, and that case
            ' throws ForeignKeyReferenceAlreadyHasValueException.
            If ((Me._AdviserID = value) = False) Then
                If Me._Adviser.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property

    <Column(Storage:="_EvaluationModelParameterID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property EvaluationModelParameterID() As Integer
        Get
            Return Me._EvaluationModelParameterID
        End Get
        Set(ByVal value As Integer)
            If ((Me._EvaluationModelParameterID = value) = False) Then
                ' Same rule for the parameter key: once EvaluationModelParameter is loaded or
                ' assigned, link a different parameter by assigning the object, not a new ID.
                If Me._EvaluationModelParameter.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._EvaluationModelParameterID = value
                Me.SendPropertyChanged("EvaluationModelParameterID")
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
    ''' Database-generated rowversion, read back after every insert and update. As the only
    ''' IsVersion column, with all others UpdateCheck.Never, it is what concurrency checks compare
    ''' on update.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Object.Equals tolerates Nothing, which the field holds until the database supplies a
            ' version.
            If Object.Equals(Me._UpdateVer, value) = False Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Association(Name:="Adviser_AdviserEvaluationModelParameter", Storage:="_Adviser", ThisKey:="AdviserID",
        OtherKey:="AdviserID", IsForeignKey:=True)>
    Public Property Adviser() As Adviser
        Get
            Return Me._Adviser.Entity
        End Get
        Set(ByVal value As Adviser)
            Dim previousValue As Adviser = Me._Adviser.Entity
            ' The OrElse branch lets the first assignment through even when it equals the current
            ' value, such as Nothing on a new entity. The reference then counts as assigned, and
            ' later direct AdviserID changes are blocked.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._Adviser.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' Detach from the old adviser first: the local reference is cleared, then this row
                ' leaves that adviser's AdviserEvaluationModelParameters, and only then is the new
                ' adviser attached.
                If (Not (previousValue) Is Nothing) Then
                    Me._Adviser.Entity = Nothing
                    previousValue.AdviserEvaluationModelParameters.Remove(Me)
                End If
                Me._Adviser.Entity = value
                If (Not (value) Is Nothing) Then
                    value.AdviserEvaluationModelParameters.Add(Me)
                    ' The key is copied through the field, not the property, since the property
                    ' would throw now that the reference is assigned: adviser 12 gives AdviserID
                    ' 12, and Nothing gives 0.
                    Me._AdviserID = value.AdviserID
                Else
                    Me._AdviserID = 0
                End If
                Me.SendPropertyChanged("Adviser")
            End If
        End Set
    End Property

    <Association(Name:="EvaluationModelParameter_AdviserEvaluationModelParameter",
        Storage:="_EvaluationModelParameter", ThisKey:="EvaluationModelParameterID",
        OtherKey:="EvaluationModelParameterID", IsForeignKey:=True)>
    Public Property EvaluationModelParameter() As EvaluationModelParameter
        Get
            Return Me._EvaluationModelParameter.Entity
        End Get
        Set(ByVal value As EvaluationModelParameter)
            Dim previousValue As EvaluationModelParameter = Me._EvaluationModelParameter.Entity
            ' Same pattern for the parameter side: moving from parameter 3 to parameter 5 removes
            ' this row from 3's collection, adds it to 5's, and leaves EvaluationModelParameterID
            ' at 5.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._EvaluationModelParameter.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._EvaluationModelParameter.Entity = Nothing
                    previousValue.AdviserEvaluationModelParameters.Remove(Me)
                End If
                Me._EvaluationModelParameter.Entity = value
                If (Not (value) Is Nothing) Then
                    value.AdviserEvaluationModelParameters.Add(Me)
                    Me._EvaluationModelParameterID = value.EvaluationModelParameterID
                Else
                    Me._EvaluationModelParameterID = 0
                End If
                Me.SendPropertyChanged("EvaluationModelParameter")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' Both raisers check the hidden event field first, so nothing is raised without a
        ' subscriber; being Overridable, a subclass can intercept every notification.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' A fresh PropertyChangedEventArgs carries the property name, unlike the shared empty
        ' changing arguments.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
