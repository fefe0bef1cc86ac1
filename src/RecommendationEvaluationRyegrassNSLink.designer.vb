Option Strict On
Option Explicit On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RecommendationEvaluationRyegrassNSLink")>  _
Partial Public Class RecommendationEvaluationRyegrassNSLink
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _RecommendationEvaluationRyegrassNSLinkID As Integer
    
    Private _RecommendationEvaluationID As Integer
    
    Private _Month As Integer
    
    Private _PastureUtilisaton As Global.System.Nullable(Of Integer)
    
    Private _RequiredBiomass As Global.System.Nullable(Of Integer)
    
    Private _GreenFeed As Global.System.Nullable(Of Integer)
    
    Private _UpdateVer As Global.System.Data.Linq.Binary
    
    Private _RecommendationEvaluation As Global.System.Data.Linq.EntityRef(Of RecommendationEvaluation)
    
    Public Sub New()
        MyBase.New
        Me._RecommendationEvaluation = CType(Nothing,Global.System.Data.Linq.EntityRef(Of RecommendationEvaluation))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationEvaluationRyegrassNSLinkID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationEvaluationRyegrassNSLinkID() As Integer
        Get
            Return Me._RecommendationEvaluationRyegrassNSLinkID
        End Get
        Set
            If ((Me._RecommendationEvaluationRyegrassNSLinkID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RecommendationEvaluationRyegrassNSLinkID = value
                Me.SendPropertyChanged("RecommendationEvaluationRyegrassNSLinkID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RecommendationEvaluationID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RecommendationEvaluationID() As Integer
        Get
            Return Me._RecommendationEvaluationID
        End Get
        Set
            If ((Me._RecommendationEvaluationID = value)  _
                        = false) Then
                If Me._RecommendationEvaluation.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RecommendationEvaluationID = value
                Me.SendPropertyChanged("RecommendationEvaluationID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Month", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Month() As Integer
        Get
            Return Me._Month
        End Get
        Set
            If ((Me._Month = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Month = value
                Me.SendPropertyChanged("Month")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PastureUtilisaton", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PastureUtilisaton() As Global.System.Nullable(Of Integer)
        Get
            Return Me._PastureUtilisaton
        End Get
        Set
            If (Me._PastureUtilisaton.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PastureUtilisaton = value
                Me.SendPropertyChanged("PastureUtilisaton")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RequiredBiomass", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RequiredBiomass() As Global.System.Nullable(Of Integer)
        Get
            Return Me._RequiredBiomass
        End Get
        Set
            If (Me._RequiredBiomass.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._RequiredBiomass = value
                Me.SendPropertyChanged("RequiredBiomass")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GreenFeed", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GreenFeed() As Global.System.Nullable(Of Integer)
        Get
            Return Me._GreenFeed
        End Get
        Set
            If (Me._GreenFeed.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._GreenFeed = value
                Me.SendPropertyChanged("GreenFeed")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As Global.System.Data.Linq.Binary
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RecommendationEvaluation_RecommendationEvaluationRyegrassNSLink", Storage:="_RecommendationEvaluation", ThisKey:="RecommendationEvaluationID", OtherKey:="RecommendationEvaluationID", IsForeignKey:=true)>  _
    Public Property RecommendationEvaluation() As RecommendationEvaluation
        Get
            Return Me._RecommendationEvaluation.Entity
        End Get
        Set
            Dim previousValue As RecommendationEvaluation = Me._RecommendationEvaluation.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._RecommendationEvaluation.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._RecommendationEvaluation.Entity = Nothing
                    previousValue.RecommendationEvaluationRyegrassNSLinks.Remove(Me)
                End If
                Me._RecommendationEvaluation.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.RecommendationEvaluationRyegrassNSLinks.Add(Me)
                    Me._RecommendationEvaluationID = value.RecommendationEvaluationID
                Else
                    Me._RecommendationEvaluationID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("RecommendationEvaluation")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
End Class
