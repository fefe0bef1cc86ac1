' Maps each row of dbo.EvaluationEnterprise, a row that pairs one Evaluation with one Enterprise,
' to an object through LINQ to SQL attributes. Changes are reported through the PropertyChanging
' and PropertyChanged events. Both foreign keys are non-nullable integers kept in step with the
' Evaluation and Enterprise references: setting a reference copies its key, and setting a key
' directly throws once that reference holds a value.
Imports System.Collections.Generic
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

<Table(Name:="dbo.EvaluationEnterprise")>  _
Public Class EvaluationEnterprise
    Implements INotifyPropertyChanging, INotifyPropertyChanged
#Region "Private Fields"

    ''' <summary>
    ''' Primary key that identifies this entity to LINQ to SQL.
    ''' </summary>
    Private _EvaluationEnterpriseID As Integer

    Private _EnterpriseID As Integer

    Private _EvaluationID As Integer

    Private _UpdateVer As Binary

    Private _Evaluation As EntityRef(Of Evaluation)

    Private _Enterprise As EntityRef(Of Enterprise)

#End Region

    Public Sub New()
        ' Both references start empty, so EnterpriseID and EvaluationID can be set directly until
        ' a parent is loaded or assigned.
        Me._Evaluation = CType(Nothing, EntityRef(Of Evaluation))
        Me._Enterprise = CType(Nothing, EntityRef(Of Enterprise))
    End Sub

#Region "Public Properties"

    <Column(Storage:="_EvaluationEnterpriseID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property EvaluationEnterpriseID As Integer
        Get
            Return Me._EvaluationEnterpriseID
        End Get

        Set

            ' The setter only runs when the value changes, and it always raises Changing before
            ' storing and Changed after storing.
            If ((Me._EvaluationEnterpriseID = value) _
                = false) Then
                Me.SendPropertyChanging
                Me._EvaluationEnterpriseID = value
                Me.SendPropertyChanged("EvaluationEnterpriseID")
            End If

        End Set

    End Property

    <Column(Storage:="_EnterpriseID", DbType:="Int NOT NULL")>  _
    Public Property EnterpriseID As Integer
        Get
            Return Me._EnterpriseID
        End Get

        Set

            If ((Me._EnterpriseID = value) _
                = false) Then

                ' This guard stops the key from drifting away from a loaded or assigned
                ' Enterprise; after that, change the key through the Enterprise property.
                If Me._Enterprise.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging
                Me._EnterpriseID = value
                Me.SendPropertyChanged("EnterpriseID")
            End If

        End Set

    End Property

    <Column(Storage:="_EvaluationID", DbType:="Int NOT NULL")>  _
    Public Property EvaluationID As Integer

        Get

            Return Me._EvaluationID

        End Get

        Set

            If ((Me._EvaluationID = value) = false) Then
                If Me._Evaluation.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging
                Me._EvaluationID = value
                Me.SendPropertyChanged("EvaluationID")
            End If

        End Set

    End Property

    ''' <summary>
    ''' UpdateCheck.Never leaves this version column out of the conflict check used when updating.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, _
        UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer As Binary

        Get

            Return Me._UpdateVer

        End Get

        Set

            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If

        End Set

    End Property

    <Association(Name:="Evaluation_EvaluationEnterprise", Storage:="_Evaluation", ThisKey:="EvaluationID", OtherKey:="EvaluationID", IsForeignKey:=True)> _
    Public Property Evaluation As Evaluation
        Get
            Return Me._Evaluation.Entity
        End Get
        Set
            Dim previousValue As Evaluation = Me._Evaluation.Entity
            ' The setter also runs on a matching value if the reference was never loaded or
            ' assigned, so a first assignment is always recorded.
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Evaluation.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' Entity is cleared before the row is removed from the old Evaluation's
                ' collection, so a callback from that collection finds the reference already
                ' empty.
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Evaluation.Entity = Nothing
                    previousValue.EvaluationEnterprises.Remove(Me)
                End If
                Me._Evaluation.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.EvaluationEnterprises.Add(Me)
                    ' The key is copied straight into the field, because going through
                    ' EvaluationID would throw now that the reference is assigned.
                    Me._EvaluationID = value.EvaluationID
                Else
                    ' The key is non-nullable, so clearing Evaluation stores 0; for example,
                    ' setting Evaluation to Nothing on a row whose key is 7 leaves the key at 0.
                    Me._EvaluationID = 0
                End If
                Me.SendPropertyChanged("Evaluation")
            End If
        End Set
    End Property

    <Association(Name:="Enterprise_EvaluationEnterprise", Storage:="_Enterprise", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID", IsForeignKey:=True)> _
    Public Property Enterprise As Enterprise
        Get
            Return Me._Enterprise.Entity
        End Get
        Set
            Dim previousValue As Enterprise = Me._Enterprise.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Enterprise.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Enterprise.Entity = Nothing
                    previousValue.EvaluationEnterprises.Remove(Me)
                End If
                Me._Enterprise.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.EvaluationEnterprises.Add(Me)
                    Me._EnterpriseID = value.EnterpriseID
                Else
                    ' Same rule as for Evaluation: a cleared Enterprise leaves the key at 0.
                    Me._EnterpriseID = 0
                End If
                Me.SendPropertyChanged("Enterprise")
            End If
        End Set
    End Property

#End Region


    Public Event PropertyChanging As PropertyChangingEventHandler _
        Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging call.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Protected Overridable Sub SendPropertyChanging()

        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Each call creates new arguments carrying the changed property's name, and the event is
    ''' raised only when a handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub

End Class
