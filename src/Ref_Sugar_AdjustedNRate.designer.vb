Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Sugar_AdjustedNRate")>  _
Public Class Ref_Sugar_AdjustedNRate
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _NAdjRateID As Integer
	
	Private _NMineralisationIndexID As Integer
	
	Private _YieldPotential As Decimal
	
	Private _AdjustedRate As Decimal
	
	Private _LastUpdatedDate As Date
	
	Private _Ref_Sugar_NMineralisationIndex As EntityRef(Of Ref_Sugar_NMineralisationIndex)
	
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1011")> Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        Me._Ref_Sugar_NMineralisationIndex = New EntityRef(Of Ref_Sugar_NMineralisationIndex)()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NAdjRateID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_AdjustedNRateID() As Integer
        Get
            Return Me._NAdjRateID
        End Get
        Set(value As Integer)
            If ((Me._NAdjRateID = value) = False) Then
                Me.SendPropertyChanging()
                Me._NAdjRateID = value
                Me.SendPropertyChanged("Sugar_AdjustedNRateID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NMineralisationIndexID", DbType:="Int NOT NULL")> _
   Public Property Sugar_NMineralisationIndexID() As Integer
        Get
            Return Me._NMineralisationIndexID
        End Get
        Set(value As Integer)
            If ((Me._NMineralisationIndexID = value) = False) Then
                If Me._Ref_Sugar_NMineralisationIndex.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._NMineralisationIndexID = value
                Me.SendPropertyChanged("Sugar_NMineralisationIndexID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_YieldPotential", DbType:="Decimal(18,2) NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdjustedRate", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property AdjustedRate() As Decimal
        Get
            Return Me._AdjustedRate
        End Get
        Set(value As Decimal)
            If ((Me._AdjustedRate = value) = False) Then
                Me.SendPropertyChanging()
                Me._AdjustedRate = value
                Me.SendPropertyChanged("AdjustedRate")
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

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Sugar_NMineralisationIndex_Ref_Sugar_AdjustedNRate", Storage:="_Ref_Sugar_NMineralisationIndex", ThisKey:="Sugar_NMineralisationIndexID", OtherKey:="Sugar_NMineralisationIndexID", IsForeignKey:=True)> _
    Public Property Ref_Sugar_NMineralisationIndex() As Ref_Sugar_NMineralisationIndex
        Get
            Return Me._Ref_Sugar_NMineralisationIndex.Entity
        End Get
        Set(value As Ref_Sugar_NMineralisationIndex)
            Dim previousValue As Ref_Sugar_NMineralisationIndex = Me._Ref_Sugar_NMineralisationIndex.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Sugar_NMineralisationIndex.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Ref_Sugar_NMineralisationIndex.Entity = Nothing
                    previousValue.Ref_Sugar_AdjustedNRates.Remove(Me)
                End If
                Me._Ref_Sugar_NMineralisationIndex.Entity = value
                If ((value Is Nothing) = False) Then
                    value.Ref_Sugar_AdjustedNRates.Add(Me)
                    Me._NMineralisationIndexID = value.Sugar_NMineralisationIndexID
                Else
                    Me._NMineralisationIndexID = Nothing
                End If
                Me.SendPropertyChanged("Ref_Sugar_NMineralisationIndex")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
