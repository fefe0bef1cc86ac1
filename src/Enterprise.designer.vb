Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.AdviserLocation")>  _
Public Class AdviserLocation
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _AdviserLocationID As Integer
    
    Private _AdviserID As Integer
    
    Private _LocationID As Integer
    
    Private _DateCreated As Date
    
    Private _DateModified As Date
    
    Private _UpdateVer As System.Data.Linq.Binary
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdviserLocationID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property AdviserLocationID() As Integer
        Get
            Return Me._AdviserLocationID
        End Get
        Set
            If ((Me._AdviserLocationID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AdviserLocationID = value
                Me.SendPropertyChanged("AdviserLocationID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set
            If ((Me._AdviserID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property LocationID() As Integer
        Get
            Return Me._LocationID
        End Get
        Set
            If ((Me._LocationID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LocationID = value
                Me.SendPropertyChanged("LocationID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.EnterpriseAnalyte")>  _
Public Class EnterpriseAnalyte
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _EnterpriseAnalyteID As Integer
	
	Private _EnterpriseID As Integer
	
	Private _AnalyteID As Integer
	
	Private _GraphTypeID As Integer
	
	Private _GraphDescription As String
	
	Private _AssociatedAnalyteID As System.Nullable(Of Integer)
	
	Private _AssociatedGraphDescription As String
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _Enterprise As System.Data.Linq.EntityRef(Of Enterprise)
	
	Private _Ref_Analyte As System.Data.Linq.EntityRef(Of Ref_Analyte)
	
	Private _Ref_Analyte1 As System.Data.Linq.EntityRef(Of Ref_Analyte)
	
	Public Sub New()
		MyBase.New
		Me._Enterprise = CType(Nothing,System.Data.Linq.EntityRef(Of Enterprise))
		Me._Ref_Analyte = CType(Nothing,System.Data.Linq.EntityRef(Of Ref_Analyte))
		Me._Ref_Analyte1 = CType(Nothing,System.Data.Linq.EntityRef(Of Ref_Analyte))
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnterpriseAnalyteID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property EnterpriseAnalyteID() As Integer
		Get
			Return Me._EnterpriseAnalyteID
		End Get
		Set
			If ((Me._EnterpriseAnalyteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._EnterpriseAnalyteID = value
				Me.SendPropertyChanged("EnterpriseAnalyteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnterpriseID", DbType:="Int NOT NULL")>  _
	Public Property EnterpriseID() As Integer
		Get
			Return Me._EnterpriseID
		End Get
		Set
			If ((Me._EnterpriseID = value)  _
						= false) Then
				If Me._Enterprise.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._EnterpriseID = value
				Me.SendPropertyChanged("EnterpriseID")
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
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._AnalyteID = value
				Me.SendPropertyChanged("AnalyteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GraphTypeID", DbType:="Int NOT NULL")>  _
	Public Property GraphTypeID() As Integer
		Get
			Return Me._GraphTypeID
		End Get
		Set
			If ((Me._GraphTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._GraphTypeID = value
				Me.SendPropertyChanged("GraphTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GraphDescription", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property GraphDescription() As String
		Get
			Return Me._GraphDescription
		End Get
		Set
			If (String.Equals(Me._GraphDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._GraphDescription = value
				Me.SendPropertyChanged("GraphDescription")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AssociatedAnalyteID", DbType:="Int")>  _
	Public Property AssociatedAnalyteID() As System.Nullable(Of Integer)
		Get
			Return Me._AssociatedAnalyteID
		End Get
		Set
			If (Me._AssociatedAnalyteID.Equals(value) = false) Then
				If Me._Ref_Analyte1.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._AssociatedAnalyteID = value
				Me.SendPropertyChanged("AssociatedAnalyteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AssociatedGraphDescription", DbType:="VarChar(50)")>  _
	Public Property AssociatedGraphDescription() As String
		Get
			Return Me._AssociatedGraphDescription
		End Get
		Set
			If (String.Equals(Me._AssociatedGraphDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._AssociatedGraphDescription = value
				Me.SendPropertyChanged("AssociatedGraphDescription")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_EnterpriseAnalyte", Storage:="_Enterprise", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID", IsForeignKey:=true)>  _
	Public Property Enterprise() As Enterprise
		Get
			Return Me._Enterprise.Entity
		End Get
		Set
			Dim previousValue As Enterprise = Me._Enterprise.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Enterprise.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Enterprise.Entity = Nothing
					previousValue.EnterpriseAnalytes.Remove(Me)
				End If
				Me._Enterprise.Entity = value
				If (Not (value) Is Nothing) Then
					value.EnterpriseAnalytes.Add(Me)
					Me._EnterpriseID = value.EnterpriseID
				Else
					Me._EnterpriseID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Enterprise")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_EnterpriseAnalyte", Storage:="_Ref_Analyte", ThisKey:="AnalyteID", OtherKey:="AnalyteID", IsForeignKey:=true)>  _
	Public Property Ref_Analyte() As Ref_Analyte
		Get
			Return Me._Ref_Analyte.Entity
		End Get
		Set
			Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Ref_Analyte.Entity = Nothing
					previousValue.EnterpriseAnalytes.Remove(Me)
				End If
				Me._Ref_Analyte.Entity = value
				If (Not (value) Is Nothing) Then
					value.EnterpriseAnalytes.Add(Me)
					Me._AnalyteID = value.AnalyteID
				Else
					Me._AnalyteID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Ref_Analyte")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_EnterpriseAnalyte1", Storage:="_Ref_Analyte1", ThisKey:="AssociatedAnalyteID", OtherKey:="AnalyteID", IsForeignKey:=true)>  _
	Public Property Ref_Analyte1() As Ref_Analyte
		Get
			Return Me._Ref_Analyte1.Entity
		End Get
		Set
			Dim previousValue As Ref_Analyte = Me._Ref_Analyte1.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Analyte1.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Ref_Analyte1.Entity = Nothing
					previousValue.EnterpriseAnalytes1.Remove(Me)
				End If
				Me._Ref_Analyte1.Entity = value
				If (Not (value) Is Nothing) Then
					value.EnterpriseAnalytes1.Add(Me)
					Me._AssociatedAnalyteID = value.AnalyteID
				Else
					Me._AssociatedAnalyteID = CType(Nothing,System.Nullable(Of Integer))
				End If
				Me.SendPropertyChanged("Ref_Analyte1")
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
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.LabTestGPS")>  _
Public Class LabTestGP
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _GPSID As Integer
	
	Private _LabTestPreloggedID As Integer
	
	Private _LatitudeGPS As Double
	
	Private _LongitudeGPS As Double
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _Sequence As System.Nullable(Of Integer)
	
	Private _LabTestPrelogged As System.Data.Linq.EntityRef(Of LabTestPrelogged)
	
	Public Sub New()
		MyBase.New
		Me._LabTestPrelogged = CType(Nothing,System.Data.Linq.EntityRef(Of LabTestPrelogged))
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GPSID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property GPSID() As Integer
		Get
			Return Me._GPSID
		End Get
		Set
			If ((Me._GPSID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._GPSID = value
				Me.SendPropertyChanged("GPSID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestPreloggedID", DbType:="Int NOT NULL")>  _
	Public Property LabTestPreloggedID() As Integer
		Get
			Return Me._LabTestPreloggedID
		End Get
		Set
			If ((Me._LabTestPreloggedID = value)  _
						= false) Then
				If Me._LabTestPrelogged.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LabTestPreloggedID = value
				Me.SendPropertyChanged("LabTestPreloggedID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LatitudeGPS", DbType:="Float NOT NULL")>  _
	Public Property LatitudeGPS() As Double
		Get
			Return Me._LatitudeGPS
		End Get
		Set
			If ((Me._LatitudeGPS = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LatitudeGPS = value
				Me.SendPropertyChanged("LatitudeGPS")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LongitudeGPS", DbType:="Float NOT NULL")>  _
	Public Property LongitudeGPS() As Double
		Get
			Return Me._LongitudeGPS
		End Get
		Set
			If ((Me._LongitudeGPS = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LongitudeGPS = value
				Me.SendPropertyChanged("LongitudeGPS")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL")>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL")>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sequence", DbType:="INT NULL")>  _
	Public Property Sequence() As System.Nullable(Of Integer)
		Get
			Return Me._Sequence
		End Get
		Set
			If (Me._Sequence.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Sequence = value
				Me.SendPropertyChanged("Sequence")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTestPrelogged_LabTestGP", Storage:="_LabTestPrelogged", ThisKey:="LabTestPreloggedID", OtherKey:="LabTestPreloggedID", IsForeignKey:=true)>  _
	Public Property LabTestPrelogged() As LabTestPrelogged
		Get
			Return Me._LabTestPrelogged.Entity
		End Get
		Set
			Dim previousValue As LabTestPrelogged = Me._LabTestPrelogged.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._LabTestPrelogged.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._LabTestPrelogged.Entity = Nothing
					previousValue.LabTestGPs.Remove(Me)
				End If
				Me._LabTestPrelogged.Entity = value
				If (Not (value) Is Nothing) Then
					value.LabTestGPs.Add(Me)
					Me._LabTestPreloggedID = value.LabTestPreloggedID
				Else
					Me._LabTestPreloggedID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("LabTestPrelogged")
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
End Class
