Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AnalyteGroupAnalyte")>  _
Public Class AnalyteGroupAnalyte
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _AnalyteGroupAnalyteID As Integer
    
    Private _AnalyteGroupID As Integer
    
    Private _AnalyteID As Integer
    
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _Ref_Analyte As System.Data.Linq.EntityRef(Of Ref_Analyte)
    
    Private _Ref_AnalyteGroup As System.Data.Linq.EntityRef(Of Ref_AnalyteGroup)
    
    Public Sub New()
        MyBase.New
        Me._Ref_Analyte = CType(Nothing,System.Data.Linq.EntityRef(Of Ref_Analyte))
        Me._Ref_AnalyteGroup = CType(Nothing,System.Data.Linq.EntityRef(Of Ref_AnalyteGroup))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteGroupAnalyteID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property AnalyteGroupAnalyteID() As Integer
        Get
            Return Me._AnalyteGroupAnalyteID
        End Get
        Set
            If ((Me._AnalyteGroupAnalyteID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AnalyteGroupAnalyteID = value
                Me.SendPropertyChanged("AnalyteGroupAnalyteID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AnalyteGroupID", DbType:="Int NOT NULL")>  _
    Public Property AnalyteGroupID() As Integer
        Get
            Return Me._AnalyteGroupID
        End Get
        Set
            If ((Me._AnalyteGroupID = value)  _
                        = false) Then
                If Me._Ref_AnalyteGroup.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._AnalyteGroupID = value
                Me.SendPropertyChanged("AnalyteGroupID")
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_AnalyteGroupAnalyte", Storage:="_Ref_Analyte", ThisKey:="AnalyteID", OtherKey:="AnalyteID", IsForeignKey:=true)>  _
    Public Property Ref_Analyte() As Ref_Analyte
        Get
            Return Me._Ref_Analyte.Entity
        End Get
        Set
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
            If (Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Ref_Analyte.Entity = Nothing
                    previousValue.AnalyteGroupAnalytes.Remove(Me)
                End If
                Me._Ref_Analyte.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.AnalyteGroupAnalytes.Add(Me)
                    Me._AnalyteID = value.AnalyteID
                Else
                    Me._AnalyteID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Ref_Analyte")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_AnalyteGroup_AnalyteGroupAnalyte", Storage:="_Ref_AnalyteGroup", ThisKey:="AnalyteGroupID", OtherKey:="AnalyteGroupID", IsForeignKey:=true)>  _
    Public Property Ref_AnalyteGroup() As Ref_AnalyteGroup
        Get
            Return Me._Ref_AnalyteGroup.Entity
        End Get
        Set
            Dim previousValue As Ref_AnalyteGroup = Me._Ref_AnalyteGroup.Entity
            If (Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Ref_AnalyteGroup.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Ref_AnalyteGroup.Entity = Nothing
                    previousValue.AnalyteGroupAnalytes.Remove(Me)
                End If
                Me._Ref_AnalyteGroup.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.AnalyteGroupAnalytes.Add(Me)
                    Me._AnalyteGroupID = value.AnalyteGroupID
                Else
                    Me._AnalyteGroupID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Ref_AnalyteGroup")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent Is Nothing)  _
                    = false Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Me.PropertyChangedEvent Is Nothing)  _
                    = false Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
