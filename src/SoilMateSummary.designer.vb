Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Contact")> _
Partial Public Class Contact
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _ContactID As Integer

    Private _Surname As String

    Private _FirstName As String

    Private _Company As String

    Private _Address As String

    Private _City As String

    Private _State As String

    Private _Postcode As String

    Private _Country As String

    Private _PhoneWork As String

    Private _PhoneHome As String

    Private _PhoneMobile As String

    Private _Fax As String

    Private _Email As String

    Private _UniqueRefLocal As System.Guid

    Private _DateCreated As Date

    Private _DateModified As Date

    Private _UpdateVer As System.Data.Linq.Binary

    Private _Farms As EntitySet(Of Farm)

    Private _Advisers As EntitySet(Of Adviser)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        Me._Farms = New EntitySet(Of Farm)(AddressOf Me.attach_Farms, AddressOf Me.detach_Farms)
        Me._Advisers = New EntitySet(Of Adviser)(AddressOf Me.attach_Advisers, AddressOf Me.detach_Advisers)
        OnCreated()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = Value) = false) Then
                Me.SendPropertyChanging
                Me._ContactID = value
                Me.SendPropertyChanged("ContactID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Surname", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property Surname() As String
        Get
            Return Me._Surname
        End Get
        Set
            If (String.Equals(Me._Surname, value) = false) Then
                Me.SendPropertyChanging
                Me._Surname = value
                Me.SendPropertyChanged("Surname")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FirstName", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property FirstName() As String
        Get
            Return Me._FirstName
        End Get
        Set
            If (String.Equals(Me._FirstName, value) = false) Then
                Me.SendPropertyChanging
                Me._FirstName = value
                Me.SendPropertyChanged("FirstName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Company", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Company() As String
        Get
            Return Me._Company
        End Get
        Set
            If (String.Equals(Me._Company, value) = false) Then
                Me.SendPropertyChanging
                Me._Company = value
                Me.SendPropertyChanged("Company")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Address", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Address() As String
        Get
            Return Me._Address
        End Get
        Set
            If (String.Equals(Me._Address, value) = false) Then
                Me.SendPropertyChanging
                Me._Address = value
                Me.SendPropertyChanged("Address")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_City", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set
            If (String.Equals(Me._City, value) = false) Then
                Me.SendPropertyChanging
                Me._City = value
                Me.SendPropertyChanged("City")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property State() As String
        Get
            Return Me._State
        End Get
        Set
            If (String.Equals(Me._State, value) = false) Then
                Me.SendPropertyChanging
                Me._State = value
                Me.SendPropertyChanged("State")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Postcode", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Postcode() As String
        Get
            Return Me._Postcode
        End Get
        Set
            If (String.Equals(Me._Postcode, value) = false) Then
                Me.SendPropertyChanging
                Me._Postcode = value
                Me.SendPropertyChanged("Postcode")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Country", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Country() As String
        Get
            Return Me._Country
        End Get
        Set
            If (String.Equals(Me._Country, value) = false) Then
                Me.SendPropertyChanging
                Me._Country = value
                Me.SendPropertyChanged("Country")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PhoneWork", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property PhoneWork() As String
        Get
            Return Me._PhoneWork
        End Get
        Set
            If (String.Equals(Me._PhoneWork, value) = false) Then
                Me.SendPropertyChanging
                Me._PhoneWork = value
                Me.SendPropertyChanged("PhoneWork")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PhoneHome", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property PhoneHome() As String
        Get
            Return Me._PhoneHome
        End Get
        Set
            If (String.Equals(Me._PhoneHome, value) = false) Then
                Me.SendPropertyChanging
                Me._PhoneHome = value
                Me.SendPropertyChanged("PhoneHome")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PhoneMobile", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property PhoneMobile() As String
        Get
            Return Me._PhoneMobile
        End Get
        Set
            If (String.Equals(Me._PhoneMobile, value) = false) Then
                Me.SendPropertyChanging
                Me._PhoneMobile = value
                Me.SendPropertyChanged("PhoneMobile")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Fax", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Fax() As String
        Get
            Return Me._Fax
        End Get
        Set
            If (String.Equals(Me._Fax, value) = false) Then
                Me.SendPropertyChanging
                Me._Fax = value
                Me.SendPropertyChanged("Fax")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Email", DbType:="VarChar(100)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Email() As String
        Get
            Return Me._Email
        End Get
        Set
            If (String.Equals(Me._Email, value) = false) Then
                Me.SendPropertyChanging
                Me._Email = value
                Me.SendPropertyChanged("Email")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property UniqueRefLocal() As System.Guid
        Get
            Return Me._UniqueRefLocal
        End Get
        Set
            If ((Me._UniqueRefLocal = Value) = false) Then
                Me.SendPropertyChanging
                Me._UniqueRefLocal = value
                Me.SendPropertyChanged("UniqueRefLocal")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set
            If (Me._DateCreated <> value) Then
                Me.SendPropertyChanging
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateModified() As Date
        Get
            Return Me._DateModified
        End Get
        Set
            If (Me._DateModified <> value) Then
                Me.SendPropertyChanging
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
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

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_Farm", Storage:="_Farms", ThisKey:="ContactID", OtherKey:="ContactID")> _
    Public Property Farms() As EntitySet(Of Farm)
        Get
            Return Me._Farms
        End Get
        Set
            Me._Farms.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_Adviser", Storage:="_Advisers", ThisKey:="ContactID", OtherKey:="ContactID")> _
    Public Property Advisers() As EntitySet(Of Adviser)
        Get
            Return Me._Advisers
        End Get
        Set
            Me._Advisers.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub

    Private Sub attach_Farms(ByVal entity As Farm)
        Me.SendPropertyChanging
        entity.Contact = Me
    End Sub

    Private Sub detach_Farms(ByVal entity As Farm)
        Me.SendPropertyChanging
        entity.Contact = Nothing
    End Sub

    Private Sub attach_Advisers(ByVal entity As Adviser)
        Me.SendPropertyChanging
        entity.Contact = Me
    End Sub

    Private Sub detach_Advisers(ByVal entity As Adviser)
        Me.SendPropertyChanging
        entity.Contact = Nothing
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SeasonYear")> _
Partial Public Class SeasonYear
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _SeasonYearID As Integer

    Private _GrowingYear As Integer

    Private _SeasonID As Integer

    Private _UpdateVer As System.Data.Linq.Binary

    Private _ManagementZones As EntitySet(Of ManagementZone)

    Private _PaddockPlans As EntitySet(Of PaddockPlan)

    Private _Ref_Season As EntityRef(Of Ref_Season)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        Me._ManagementZones = New EntitySet(Of ManagementZone)(AddressOf Me.attach_ManagementZones, AddressOf Me.detach_ManagementZones)
        Me._PaddockPlans = New EntitySet(Of PaddockPlan)(AddressOf Me.attach_PaddockPlans, AddressOf Me.detach_PaddockPlans)
        Me._Ref_Season = CType(Nothing, EntityRef(Of Ref_Season))
        OnCreated()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SeasonYearID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property SeasonYearID() As Integer
        Get
            Return Me._SeasonYearID
        End Get
        Set
            If ((Me._SeasonYearID = Value) = false) Then
                Me.SendPropertyChanging
                Me._SeasonYearID = value
                Me.SendPropertyChanged("SeasonYearID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GrowingYear", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property GrowingYear() As Integer
        Get
            Return Me._GrowingYear
        End Get
        Set
            If ((Me._GrowingYear = Value) = false) Then
                Me.SendPropertyChanging
                Me._GrowingYear = value
                Me.SendPropertyChanged("GrowingYear")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SeasonID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property SeasonID() As Integer
        Get
            Return Me._SeasonID
        End Get
        Set
            If ((Me._SeasonID = Value) = false) Then
                If Me._Ref_Season.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._SeasonID = value
                Me.SendPropertyChanged("SeasonID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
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

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SeasonYear_ManagementZone", Storage:="_ManagementZones", ThisKey:="SeasonYearID", OtherKey:="SeasonYearID")> _
    Public Property ManagementZones() As EntitySet(Of ManagementZone)
        Get
            Return Me._ManagementZones
        End Get
        Set
            Me._ManagementZones.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SeasonYear_PaddockPlan", Storage:="_PaddockPlans", ThisKey:="SeasonYearID", OtherKey:="SeasonYearID")> _
    Public Property PaddockPlans() As EntitySet(Of PaddockPlan)
        Get
            Return Me._PaddockPlans
        End Get
        Set
            Me._PaddockPlans.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Season_SeasonYear", Storage:="_Ref_Season", ThisKey:="SeasonID", OtherKey:="SeasonID", IsForeignKey:=true)> _
    Public Property Ref_Season() As Ref_Season
        Get
            Return Me._Ref_Season.Entity
        End Get
        Set
            Dim previousValue As Ref_Season = Me._Ref_Season.Entity
            If ((Object.Equals(previousValue, value) = false) _
                        OrElse (Me._Ref_Season.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Season.Entity = Nothing
                    previousValue.SeasonYears.Remove(Me)
                End If
                Me._Ref_Season.Entity = value
                If (Not (value) Is Nothing) Then
                    value.SeasonYears.Add(Me)
                    Me._SeasonID = value.SeasonID
                Else
                    Me._SeasonID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Ref_Season")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub

    Private Sub attach_ManagementZones(ByVal entity As ManagementZone)
        Me.SendPropertyChanging
        entity.SeasonYear = Me
    End Sub

    Private Sub detach_ManagementZones(ByVal entity As ManagementZone)
        Me.SendPropertyChanging
        entity.SeasonYear = Nothing
    End Sub

    Private Sub attach_PaddockPlans(ByVal entity As PaddockPlan)
        Me.SendPropertyChanging
        entity.SeasonYear = Me
    End Sub

    Private Sub detach_PaddockPlans(ByVal entity As PaddockPlan)
        Me.SendPropertyChanging
        entity.SeasonYear = Nothing
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Season")> _
Partial Public Class Ref_Season
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _SeasonID As Integer

    Private _Description As String

    Private _UpdateVer As System.Data.Linq.Binary

    Private _SeasonYears As EntitySet(Of SeasonYear)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        Me._SeasonYears = New EntitySet(Of SeasonYear)(AddressOf Me.attach_SeasonYears, AddressOf Me.detach_SeasonYears)
        OnCreated()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SeasonID", DbType:="Int NOT NULL", IsPrimaryKey:=true)> _
    Public Property SeasonID() As Integer
        Get
            Return Me._SeasonID
        End Get
        Set
            If ((Me._SeasonID = Value) = false) Then
                Me.SendPropertyChanging
                Me._SeasonID = value
                Me.SendPropertyChanged("SeasonID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(20) NOT NULL", CanBeNull:=false)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            If (String.Equals(Me._Description, value) = false) Then
                Me.SendPropertyChanging
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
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

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Season_SeasonYear", Storage:="_SeasonYears", ThisKey:="SeasonID", OtherKey:="SeasonID")> _
    Public Property SeasonYears() As EntitySet(Of SeasonYear)
        Get
            Return Me._SeasonYears
        End Get
        Set
            Me._SeasonYears.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub

    Private Sub attach_SeasonYears(ByVal entity As SeasonYear)
        Me.SendPropertyChanging
        entity.Ref_Season = Me
    End Sub

    Private Sub detach_SeasonYears(ByVal entity As SeasonYear)
        Me.SendPropertyChanging
        entity.Ref_Season = Nothing
    End Sub
End Class
