' Maps a row of dbo.Ref_AnalyteStatus, a status with a description, optional rating, short
' abbreviation and active flag. It also holds the EvaluationAnalyteRange rows that point at it.
' Its EvaluationAnalyteRanges collection is an EntitySet whose attach and detach handlers set each
' added or removed range's Ref_AnalyteStatus back-reference. Adding to or removing from the
' collection therefore also updates that range's AnalyteStatusID. Column setters ignore equal
' values and raise change notifications around each store.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Ref_AnalyteStatus")>
Public Class Ref_AnalyteStatus
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _AnalyteStatusID As Integer
    Private _Description As String
    Private _Rating As Integer?
    Private _Abbreviation As String
    Private _UpdateVer As Binary
    Private _Active As Boolean
    Private _EvaluationAnalyteRanges As EntitySet(Of EvaluationAnalyteRange)

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        ' The set is created once, with handlers bound to this instance, so each add or remove
        ' runs attach or detach for this status.
        Me._EvaluationAnalyteRanges = New EntitySet(Of EvaluationAnalyteRange)(AddressOf Me.attach_EvaluationAnalyteRanges, AddressOf Me.detach_EvaluationAnalyteRanges)
    End Sub

    ''' <summary>
    ''' Not generated by the database, so the caller supplies the key before insert.
    ''' </summary>
    <Column(Storage:="_AnalyteStatusID", DbType:="Int NOT NULL", IsPrimaryKey:=True)>
    Public Property AnalyteStatusID() As Integer
        Get
            Return Me._AnalyteStatusID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AnalyteStatusID = value) = False) Then
                Me.SendPropertyChanging()
                Me._AnalyteStatusID = value
                Me.SendPropertyChanged("AnalyteStatusID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The 30- and 4-character limits come only from the column types; the setters do not check
    ''' length.
    ''' </summary>
    <Column(Storage:="_Description", DbType:="VarChar(30) NOT NULL", CanBeNull:=False)>
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <Column(Storage:="_Rating", DbType:="Int")>
    Public Property Rating() As Integer?
        Get
            Return Me._Rating
        End Get
        Set(ByVal value As Integer?)
            ' Nullable Equals treats two Nothing values as equal, so clearing an unset Rating
            ' raises no events.
            If (Me._Rating.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Rating = value
                Me.SendPropertyChanged("Rating")
            End If
        End Set
    End Property

    <Column(Storage:="_Abbreviation", DbType:="VarChar(4)")>
    Public Property Abbreviation() As String
        Get
            Return Me._Abbreviation
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Abbreviation, value) = False) Then
                Me.SendPropertyChanging()
                Me._Abbreviation = value
                Me.SendPropertyChanged("Abbreviation")
            End If
        End Set
    End Property

    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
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

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")>
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value) = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The key lives on EvaluationAnalyteRange, so this side of the association is not marked
    ''' IsForeignKey.
    ''' </summary>
    <Association(Name:="Ref_AnalyteStatus_EvaluationAnalyteRange", Storage:="_EvaluationAnalyteRanges", ThisKey:="AnalyteStatusID", OtherKey:="AnalyteStatusID")>
    Public Property EvaluationAnalyteRanges() As EntitySet(Of EvaluationAnalyteRange)
        Get
            Return Me._EvaluationAnalyteRanges
        End Get
        Set(ByVal value As EntitySet(Of EvaluationAnalyteRange))
            ' Assign refills the existing set rather than replacing the object, so the handlers
            ' bound in the constructor stay in place.
            Me._EvaluationAnalyteRanges.Assign(value)
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_EvaluationAnalyteRanges(ByVal entity As EvaluationAnalyteRange)
        ' This status raises its own PropertyChanging before the range's back-reference changes.
        ' Setting entity.Ref_AnalyteStatus then copies this status's AnalyteStatusID into the
        ' range.
        Me.SendPropertyChanging()
        entity.Ref_AnalyteStatus = Me
    End Sub

    Private Sub detach_EvaluationAnalyteRanges(ByVal entity As EvaluationAnalyteRange)
        Me.SendPropertyChanging()
        ' Clearing the range's reference resets its AnalyteStatusID to 0. When the removal started
        ' in the range's own setter, that field is already Nothing and this call does nothing.
        entity.Ref_AnalyteStatus = Nothing
    End Sub
End Class
