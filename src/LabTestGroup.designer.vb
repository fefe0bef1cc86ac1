Option Strict On
Option Explicit On

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.LabTestGroup")>  _
Public Class LabTestGroup
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _LabTestGroupID As Integer
    
    Private _ReportRef As String
    
    Private _SampleMonth As Integer
    
    Private _UniqueRefLocal As System.Guid
    
    Private _DateCreated As Date
    
    Private _DateModified As Date
    
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _LabTests As System.Data.Linq.EntitySet(Of LabTest)
    
    Public Sub New()
        MyBase.New
        Me._LabTests = New System.Data.Linq.EntitySet(Of LabTest)(AddressOf Me.attach_LabTests, AddressOf Me.detach_LabTests)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestGroupID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property LabTestGroupID() As Integer
        Get
            Return Me._LabTestGroupID
        End Get
        Set
            If ((Me._LabTestGroupID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LabTestGroupID = value
                Me.SendPropertyChanged("LabTestGroupID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReportRef", DbType:="VarChar(40) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ReportRef() As String
        Get
            Return Me._ReportRef
        End Get
        Set
            If (String.Equals(Me._ReportRef, value) = false) Then
                Me.SendPropertyChanging
                Me._ReportRef = value
                Me.SendPropertyChanged("ReportRef")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleMonth", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property SampleMonth() As Integer
        Get
            Return Me._SampleMonth
        End Get
        Set
            If ((Me._SampleMonth = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SampleMonth = value
                Me.SendPropertyChanged("SampleMonth")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property UniqueRefLocal() As System.Guid
        Get
            Return Me._UniqueRefLocal
        End Get
        Set
            If ((Me._UniqueRefLocal = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UniqueRefLocal = value
                Me.SendPropertyChanged("UniqueRefLocal")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set
            If ((Me._DateCreated = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property DateModified() As Date
        Get
            Return Me._DateModified
        End Get
        Set
            If ((Me._DateModified = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestGroup_LabTest", Storage:="_LabTests", ThisKey:="LabTestGroupID", OtherKey:="LabTestGroupID")>  _
    Public Property LabTests() As System.Data.Linq.EntitySet(Of LabTest)
        Get
            Return Me._LabTests
        End Get
        Set
            Me._LabTests.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_LabTests(ByVal entity As LabTest)
        Me.SendPropertyChanging
        entity.LabTestGroup = Me
    End Sub
    
    Private Sub detach_LabTests(ByVal entity As LabTest)
        Me.SendPropertyChanging
        entity.LabTestGroup = Nothing
    End Sub
End Class
