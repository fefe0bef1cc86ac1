' Maps one row of dbo.Ref_Sugar_MillByProduct to an object for LINQ to SQL, holding a
' database-generated key, a description, a last-updated date and the
' Ref_Sugar_MillByProduct_Credit rows whose Sugar_MillByProductID matches this key. Scalar setters
' skip unchanged values and otherwise wrap the field write in hook calls and
' PropertyChanging/PropertyChanged events. The credits collection is the parent side of the link
' whose child side is Ref_Sugar_MillByProduct_Credit.Ref_Sugar_MillByProduct. Its attach and
' detach callbacks call that child setter, which keeps both ends and the child's key field in
' step.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Ref_Sugar_MillByProduct")> _
Partial Public Class Ref_Sugar_MillByProduct : Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Shared across all instances; because the args carry an empty name, one object can be reused
    ''' for every changing notice.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _MillByProductID As Integer

    Private _Description As String

    Private _LastUpdatedDate As Date

    Private _Ref_Sugar_MillByProduct_Credits As EntitySet(Of Ref_Sugar_MillByProduct_Credit)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnSugar_MillByProductIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSugar_MillByProductIDChanged()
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
        ' Passing the two callbacks here is what makes adding to or removing from
        ' Ref_Sugar_MillByProduct_Credits update each credit's back-reference.
        Me._Ref_Sugar_MillByProduct_Credits = New EntitySet(Of Ref_Sugar_MillByProduct_Credit)(AddressOf Me.attach_Ref_Sugar_MillByProduct_Credits, AddressOf Me.detach_Ref_Sugar_MillByProduct_Credits)
        OnCreated()
    End Sub

    ''' <summary>
    ''' Identity primary key filled by the database; AutoSync.OnInsert copies the generated value
    ''' back into _MillByProductID once the insert is submitted.
    ''' </summary>
    <Column(Storage:="_MillByProductID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_MillByProductID() As Integer
        Get
            Return Me._MillByProductID
        End Get
        Set(ByVal value As Integer)
            ' An equal value returns at once, so re-assigning the same key raises no events and
            ' does not mark the row as changing.
            If (Me._MillByProductID <> value) Then
                Me.OnSugar_MillByProductIDChanging(value)
                Me.SendPropertyChanging()
                Me._MillByProductID = value
                Me.SendPropertyChanged("Sugar_MillByProductID")
                Me.OnSugar_MillByProductIDChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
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

    <Association(Name:="Ref_Sugar_MillByProduct_Ref_Sugar_MillByProduct_Credit", Storage:="_Ref_Sugar_MillByProduct_Credits", ThisKey:="Sugar_MillByProductID", OtherKey:="Sugar_MillByProductID")> _
    Public Property Ref_Sugar_MillByProduct_Credits() As EntitySet(Of Ref_Sugar_MillByProduct_Credit)
        Get
            Return Me._Ref_Sugar_MillByProduct_Credits
        End Get
        Set(ByVal value As EntitySet(Of Ref_Sugar_MillByProduct_Credit))
            ' Assign copies value's entities into the set created in the constructor, leaving that
            ' instance and its callbacks in place.
            Me._Ref_Sugar_MillByProduct_Credits.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' The handler check is done on the event's hidden backing field, so nothing is raised when
        ' no listener is subscribed.
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_Ref_Sugar_MillByProduct_Credits(ByVal entity As Ref_Sugar_MillByProduct_Credit)
        Me.SendPropertyChanging()
        ' This goes through the credit's Ref_Sugar_MillByProduct setter. That setter stores this
        ' row in its reference, calls Add on this set, and copies this row's key into the credit.
        ' For example, a parent with Sugar_MillByProductID 7 leaves the credit's
        ' Sugar_MillByProductID at 7.
        entity.Ref_Sugar_MillByProduct = Me
    End Sub

    Private Sub detach_Ref_Sugar_MillByProduct_Credits(ByVal entity As Ref_Sugar_MillByProduct_Credit)
        Me.SendPropertyChanging()
        ' The credit's setter clears its reference first, removes itself from this set, then
        ' resets its Sugar_MillByProductID field to 0.
        entity.Ref_Sugar_MillByProduct = Nothing
    End Sub

End Class
