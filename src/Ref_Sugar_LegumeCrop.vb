' Maps one row of dbo.Ref_Sugar_LegumeCrop to an object for LINQ to SQL: an identity key, a
' description, a last-updated date, and the set of Ref_Sugar_LegumeCrop_Credit rows linked by
' Sugar_LegumeCropID. Each of the three scalar setters does nothing when the value is unchanged.
' Otherwise it runs the Changing hook, raises PropertyChanging, stores the field, raises
' PropertyChanged and runs the Changed hook, in that order. The credits set is built once in the
' constructor with attach and detach callbacks, so a credit entering or leaving it has its
' back-reference set to this row or cleared.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Ref_Sugar_LegumeCrop")> _
Partial Public Class Ref_Sugar_LegumeCrop : Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared args object with an empty property name serves every PropertyChanging raise,
    ''' because the changing notice never names the property; no new object is allocated per setter
    ''' call.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _LegumeCropID As Integer

    Private _Description As String

    Private _LastUpdatedDate As Date

    Private _Ref_Sugar_LegumeCrop_Credits As EntitySet(Of Ref_Sugar_LegumeCrop_Credit)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnSugar_LegumeCropIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSugar_LegumeCropIDChanged()
    End Sub
    Partial Private Sub OnDescriptionChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnDescriptionChanged()
    End Sub
    Partial Private Sub OnLastUpdatedDateChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnLastUpdatedDateChanged()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        ' The set is built before OnCreated runs, so a partial implementation of that hook can
        ' already use Ref_Sugar_LegumeCrop_Credits.
        Me._Ref_Sugar_LegumeCrop_Credits = New EntitySet(Of Ref_Sugar_LegumeCrop_Credit)(AddressOf Me.attach_Ref_Sugar_LegumeCrop_Credits, AddressOf Me.detach_Ref_Sugar_LegumeCrop_Credits)
        OnCreated()
    End Sub

    ''' <summary>
    ''' The database generates this identity value. AutoSync.OnInsert makes LINQ to SQL copy the
    ''' generated number back into _LegumeCropID after an insert, so a new object holds 0 here until
    ''' its insert is submitted.
    ''' </summary>
    <Column(Storage:="_LegumeCropID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_LegumeCropID() As Integer
        Get
            Return Me._LegumeCropID
        End Get
        Set(ByVal value As Integer)
            ' PropertyChanging must go out while the old value is still in the field, which is why
            ' the assignment sits between the two notifications.
            If (Me._LegumeCropID <> value) Then
                Me.OnSugar_LegumeCropIDChanging(value)
                Me.SendPropertyChanging()
                Me._LegumeCropID = value
                Me.SendPropertyChanged("Sugar_LegumeCropID")
                Me.OnSugar_LegumeCropIDChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals treats two Nothing values as equal and does not throw when
            ' the stored description is Nothing, so assigning Nothing over Nothing raises no
            ' events.
            If (String.Equals(Me._Description, value) = False) Then
                Me.OnDescriptionChanging(value)
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
                Me.OnDescriptionChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(ByVal value As Date)
            If (Me._LastUpdatedDate <> value) Then
                Me.OnLastUpdatedDateChanging(value)
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
                Me.OnLastUpdatedDateChanged()
            End If
        End Set
    End Property

    <Association(Name:="Ref_Sugar_LegumeCrop_Ref_Sugar_LegumeCrop_Credit", Storage:="_Ref_Sugar_LegumeCrop_Credits", ThisKey:="Sugar_LegumeCropID", OtherKey:="Sugar_LegumeCropID")> _
    Public Property Ref_Sugar_LegumeCrop_Credits() As EntitySet(Of Ref_Sugar_LegumeCrop_Credit)
        Get
            Return Me._Ref_Sugar_LegumeCrop_Credits
        End Get
        Set(ByVal value As EntitySet(Of Ref_Sugar_LegumeCrop_Credit))
            ' Assign fills the existing set from value rather than swapping the field, so the
            ' attach and detach callbacks wired in the constructor stay in place.
            Me._Ref_Sugar_LegumeCrop_Credits.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' Event args are only built when a handler is attached; the name passed is the property's
        ' public name, which is what listeners match on.
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_Ref_Sugar_LegumeCrop_Credits(ByVal entity As Ref_Sugar_LegumeCrop_Credit)
        ' PropertyChanging is raised before the child is linked, so this row is reported as
        ' changing before its credit collection differs; the credit is then pointed back at this
        ' row.
        Me.SendPropertyChanging()
        entity.Ref_Sugar_LegumeCrop = Me
    End Sub

    Private Sub detach_Ref_Sugar_LegumeCrop_Credits(ByVal entity As Ref_Sugar_LegumeCrop_Credit)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_LegumeCrop = Nothing
    End Sub

End Class
