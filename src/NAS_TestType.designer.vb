Option Strict On
Option Explicit On

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.NAS_TestType")>  _
Public Class NAS_TestType
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _NAS_TestTypeID As String
    
    Private _Name As String
    
    Private _LabID As String
    
    Private _SampleTypeID As Integer
    
    Private _Active As Boolean
    
    Private _TestTypeID As Integer
    
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _TestType As System.Data.Linq.EntityRef(Of TestType)
    
    Public Sub New()
        MyBase.New
        Me._TestType = New System.Data.Linq.EntityRef(Of TestType)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NAS_TestTypeID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property NAS_TestTypeID() As String
        Get
            Return Me._NAS_TestTypeID
        End Get
        Set
            If (String.Equals(Me._NAS_TestTypeID, value) = false) Then
                Me.SendPropertyChanging
                Me._NAS_TestTypeID = value
                Me.SendPropertyChanged("NAS_TestTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property LabID() As String
        Get
            Return Me._LabID
        End Get
        Set
            If (String.Equals(Me._LabID, value) = false) Then
                Me.SendPropertyChanging
                Me._LabID = value
                Me.SendPropertyChanged("LabID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleTypeID", DbType:="Int NOT NULL")>  _
    Public Property SampleTypeID() As Integer
        Get
            Return Me._SampleTypeID
        End Get
        Set
            If ((Me._SampleTypeID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SampleTypeID = value
                Me.SendPropertyChanged("SampleTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit NOT NULL")>  _
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set
            If ((Me._Active = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TestTypeID", DbType:="Int NOT NULL")>  _
    Public Property TestTypeID() As Integer
        Get
            Return Me._TestTypeID
        End Get
        Set
            If ((Me._TestTypeID = value)  _
                        = false) Then
                If Me._TestType.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._TestTypeID = value
                Me.SendPropertyChanged("TestTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="TestType_NAS_TestType", Storage:="_TestType", ThisKey:="TestTypeID", OtherKey:="TestTypeID", IsForeignKey:=true)>  _
    Public Property TestType() As TestType
        Get
            Return Me._TestType.Entity
        End Get
        Set
            Dim previousValue As TestType = Me._TestType.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._TestType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._TestType.Entity = Nothing
                    previousValue.NAS_TestTypes.Remove(Me)
                End If
                Me._TestType.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.NAS_TestTypes.Add(Me)
                    Me._TestTypeID = value.TestTypeID
                Else
                    Me._TestTypeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("TestType")
            End If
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
End Class
