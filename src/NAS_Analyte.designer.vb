Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.NAS_Analyte")>  _
Public Class NAS_Analyte
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _NAS_AnalyteID As String
    
    Private _Name As String
    
    Private _Type As String
    
    Private _Unit As String
    
    Private _NAS_NutrientID As String
    
    Private _AbbrName As String
    
    Private _AnalyteOrder As Integer
    
    Private _AnalyteID As Integer
    
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _Ref_Analyte As EntityRef(Of Ref_Analyte)
    
    Public Sub New()
        MyBase.New
        Me._Ref_Analyte = New EntityRef(Of Ref_Analyte)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NAS_AnalyteID", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property NAS_AnalyteID() As String
        Get
            Return Me._NAS_AnalyteID
        End Get
        Set
            If (String.Equals(Me._NAS_AnalyteID, value) = false) Then
                Me.SendPropertyChanging
                Me._NAS_AnalyteID = value
                Me.SendPropertyChanged("NAS_AnalyteID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Type", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property Type() As String
        Get
            Return Me._Type
        End Get
        Set
            If (String.Equals(Me._Type, value) = false) Then
                Me.SendPropertyChanging
                Me._Type = value
                Me.SendPropertyChanged("Type")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Unit", DbType:="VarChar(50)")>  _
    Public Property Unit() As String
        Get
            Return Me._Unit
        End Get
        Set
            If (String.Equals(Me._Unit, value) = false) Then
                Me.SendPropertyChanging
                Me._Unit = value
                Me.SendPropertyChanged("Unit")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NAS_NutrientID", DbType:="VarChar(50)")>  _
    Public Property NAS_NutrientID() As String
        Get
            Return Me._NAS_NutrientID
        End Get
        Set
            If (String.Equals(Me._NAS_NutrientID, value) = false) Then
                Me.SendPropertyChanging
                Me._NAS_NutrientID = value
                Me.SendPropertyChanged("NAS_NutrientID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AbbrName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property AbbrName() As String
        Get
            Return Me._AbbrName
        End Get
        Set
            If (String.Equals(Me._AbbrName, value) = false) Then
                Me.SendPropertyChanging
                Me._AbbrName = value
                Me.SendPropertyChanged("AbbrName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteOrder", DbType:="Int NOT NULL")>  _
    Public Property AnalyteOrder() As Integer
        Get
            Return Me._AnalyteOrder
        End Get
        Set
            If ((Me._AnalyteOrder = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AnalyteOrder = value
                Me.SendPropertyChanged("AnalyteOrder")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteID", DbType:="Int NOT NULL")>  _
    Public Property AnalyteID() As Integer
        Get
            Return Me._AnalyteID
        End Get
        Set
            If ((Me._AnalyteID = value)  _
                        = false) Then
                If Me._Ref_Analyte.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._AnalyteID = value
                Me.SendPropertyChanged("AnalyteID")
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_NAS_Analyte", Storage:="_Ref_Analyte", ThisKey:="AnalyteID", OtherKey:="AnalyteID", IsForeignKey:=true)>  _
    Public Property Ref_Analyte() As Ref_Analyte
        Get
            Return Me._Ref_Analyte.Entity
        End Get
        Set
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Ref_Analyte.Entity = Nothing
                    previousValue.NAS_Analytes.Remove(Me)
                End If
                Me._Ref_Analyte.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.NAS_Analytes.Add(Me)
                    Me._AnalyteID = value.AnalyteID
                Else
                    Me._AnalyteID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Ref_Analyte")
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
