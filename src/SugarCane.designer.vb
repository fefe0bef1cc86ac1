Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_SugarDistrict")>  _
Public Class Ref_SugarDistrict
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _DistrictID As Integer

    Private _DistrictName As String

    Private _YieldPotential As Decimal

    Private _Baseline_N_AppRate As Decimal

    Private _LastUpdatedDate As Date

    Private _GrassCropCredit As Nullable(Of Decimal)

    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DistrictID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
    Public Property SugarDistrictID() As Integer
        Get
            Return Me._DistrictID
        End Get
        Set(value As Integer)
            If ((Me._DistrictID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DistrictID = value
                Me.SendPropertyChanged("SugarDistrictID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DistrictName", DbType:="VarChar(100) NOT NULL", CanBeNull:=False)>
    Public Property DistrictName() As String
        Get
            Return Me._DistrictName
        End Get
        Set(value As String)
            If (String.Equals(Me._DistrictName, value) = False) Then
                Me.SendPropertyChanging()
                Me._DistrictName = value
                Me.SendPropertyChanged("DistrictName")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_YieldPotential", DbType:="Decimal(18,0) NOT NULL")>
    Public Property YieldPotential() As Decimal
        Get
            Return Me._YieldPotential
        End Get
        Set(value As Decimal)
            If ((Me._YieldPotential = value) = False) Then
                Me.SendPropertyChanging()
                Me._YieldPotential = value
                Me.SendPropertyChanged("YieldPotential")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Baseline_N_AppRate", DbType:="Decimal(18,0) NOT NULL")>
    Public Property Baseline_N_AppRate() As Decimal
        Get
            Return Me._Baseline_N_AppRate
        End Get
        Set(value As Decimal)
            If ((Me._Baseline_N_AppRate = value) = False) Then
                Me.SendPropertyChanging()
                Me._Baseline_N_AppRate = value
                Me.SendPropertyChanged("Baseline_N_AppRate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")>
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(value As Date)
            If ((Me._LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GrassCropCredit", DbType:="Decimal(18,2)")>
    Public Property GrassCropCredit() As Nullable(Of Decimal)
        Get
            Return Me._GrassCropCredit
        End Get
        Set(value As Nullable(Of Decimal))
            If (Me._GrassCropCredit.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._GrassCropCredit = value
                Me.SendPropertyChanged("GrassCropCredit")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Sugar_CropClass")>  _
Public Class Ref_Sugar_CropClass
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CropClassID As Integer
	
	Private _Description As String
	
	Private _LastUpdatedDate As Date
	
	<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropClassID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_CropClassID() As Integer
        Get
            Return Me._CropClassID
        End Get
        Set(value As Integer)
            If ((Me._CropClassID = value) = False) Then
                Me.SendPropertyChanging()
                Me._CropClassID = value
                Me.SendPropertyChanged("Sugar_CropClassID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
     Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(value As Date)
            If ((Me._LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Sugar_CropCycle")>  _
Public Class Ref_Sugar_CropCycle
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _CropCycleID As Integer
	
	Private _Description As String
	
	Private _LastUpdatedDate As Date
	
	Private _Ref_Sugar_MillByProduct_Credits As EntitySet(Of Ref_Sugar_MillByProduct_Credit)
	
	<Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        Me._Ref_Sugar_MillByProduct_Credits = New EntitySet(Of Ref_Sugar_MillByProduct_Credit)(AddressOf Me.attach_Ref_Sugar_MillByProduct_Credits, AddressOf Me.detach_Ref_Sugar_MillByProduct_Credits)
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropCycleID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_CropCycleID() As Integer
        Get
            Return Me._CropCycleID
        End Get
        Set(value As Integer)
            If ((Me._CropCycleID = value) = False) Then
                Me.SendPropertyChanging()
                Me._CropCycleID = value
                Me.SendPropertyChanged("Sugar_CropCycleID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(value As Date)
            If ((Me._LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Sugar_CropCycle_Ref_Sugar_MillByProduct_Credit", Storage:="_Ref_Sugar_MillByProduct_Credits", ThisKey:="Sugar_CropCycleID", OtherKey:="Sugar_CropCycleID")> _
    Public Property Ref_Sugar_MillByProduct_Credits() As EntitySet(Of Ref_Sugar_MillByProduct_Credit)
        Get
            Return Me._Ref_Sugar_MillByProduct_Credits
        End Get
        Set(value As EntitySet(Of Ref_Sugar_MillByProduct_Credit))
            Me._Ref_Sugar_MillByProduct_Credits.Assign(value)
        End Set
    End Property


    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_Ref_Sugar_MillByProduct_Credits(entity As Ref_Sugar_MillByProduct_Credit)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_CropCycle = Me
    End Sub

    Private Sub detach_Ref_Sugar_MillByProduct_Credits(entity As Ref_Sugar_MillByProduct_Credit)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_CropCycle = Nothing
    End Sub
End Class
