Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Paddock")>  _
Public Class Paddock
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _PaddockID As Integer
	
	Private _FarmID As Integer
	
	Private _PaddockName As String
	
	Private _GeneralNotes As String
	
	Private _FertilizerNotes As String
	
	Private _Area As System.Nullable(Of Double)
	
	Private _UniqueRefGlobal As System.Nullable(Of System.Guid)
	
	Private _UniqueRefLocal As System.Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _OrderID As Integer
	
	Private _ManagementZones As EntitySet(Of ManagementZone)
	
	Private _RecommendationSoilMatePaddocks As EntitySet(Of RecommendationSoilMatePaddock)
	
	Private _LabTestPreloggedPaddocks As EntitySet(Of LabTestPreloggedPaddock)
	
	Private _PaddockPlans As EntitySet(Of PaddockPlan)
	
	Private _Cot_DayDegrees As EntitySet(Of Cot_DayDegree)
	
	Private _Farm As EntityRef(Of Farm)
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaddockID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PaddockID As Integer
		Get
			Return Me._PaddockID
		End Get
		Set
			If ((Me._PaddockID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._PaddockID = value
				Me.SendPropertyChanged("PaddockID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FarmID", DbType:="Int NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property FarmID As Integer
		Get
			Return Me._FarmID
		End Get
		Set
			If ((Me._FarmID = value)  _
						= false) Then
				If Me._Farm.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._FarmID = value
				Me.SendPropertyChanged("FarmID")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaddockName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PaddockName As String
		Get
			Return Me._PaddockName
		End Get
		Set
			If (String.Equals(Me._PaddockName, value) = false) Then
				Me.SendPropertyChanging
				Me._PaddockName = value
				Me.SendPropertyChanged("PaddockName")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GeneralNotes", DbType:="Text", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GeneralNotes As String
		Get
			Return Me._GeneralNotes
		End Get
		Set
			If (String.Equals(Me._GeneralNotes, value) = false) Then
				Me.SendPropertyChanging
				Me._GeneralNotes = value
				Me.SendPropertyChanged("GeneralNotes")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FertilizerNotes", DbType:="Text", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property FertilizerNotes As String
		Get
			Return Me._FertilizerNotes
		End Get
		Set
			If (String.Equals(Me._FertilizerNotes, value) = false) Then
				Me.SendPropertyChanging
				Me._FertilizerNotes = value
				Me.SendPropertyChanged("FertilizerNotes")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Area", DbType:="Float", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Area As System.Nullable(Of Double)
		Get
			Return Me._Area
		End Get
		Set
			If (Me._Area.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._Area = value
				Me.SendPropertyChanged("Area")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefGlobal", DbType:="UniqueIdentifier", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UniqueRefGlobal As System.Nullable(Of System.Guid)
		Get
			Return Me._UniqueRefGlobal
		End Get
		Set
			If (Me._UniqueRefGlobal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._UniqueRefGlobal = value
				Me.SendPropertyChanged("UniqueRefGlobal")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UniqueRefLocal As System.Guid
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
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property DateCreated As Date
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
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property DateModified As Date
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
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsPrimaryKey:=false, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer As System.Data.Linq.Binary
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
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrderID", DbType:="Int NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property OrderID As Integer
		Get
			Return Me._OrderID
		End Get
		Set
			If ((Me._OrderID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._OrderID = value
				Me.SendPropertyChanged("OrderID")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Paddock_ManagementZone", Storage:="_ManagementZones", ThisKey:="PaddockID", OtherKey:="PaddockID")>  _
    Public Property ManagementZones As EntitySet(Of ManagementZone)
		Get
			Return Me._ManagementZones
		End Get
		Set
			Me._ManagementZones.Assign(value)
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Paddock_RecommendationSoilMatePaddock", Storage:="_RecommendationSoilMatePaddocks", ThisKey:="PaddockID", OtherKey:="PaddockID")>  _
    Public Property RecommendationSoilMatePaddocks As EntitySet(Of RecommendationSoilMatePaddock)
		Get
			Return Me._RecommendationSoilMatePaddocks
		End Get
		Set
			Me._RecommendationSoilMatePaddocks.Assign(value)
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Paddock_LabTestPreloggedPaddock", Storage:="_LabTestPreloggedPaddocks", ThisKey:="PaddockID", OtherKey:="PaddockID")>  _
    Public Property LabTestPreloggedPaddocks As EntitySet(Of LabTestPreloggedPaddock)
		Get
			Return Me._LabTestPreloggedPaddocks
		End Get
		Set
			Me._LabTestPreloggedPaddocks.Assign(value)
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Paddock_PaddockPlan", Storage:="_PaddockPlans", ThisKey:="PaddockID", OtherKey:="PaddockID")>  _
    Public Property PaddockPlans As EntitySet(Of PaddockPlan)
		Get
			Return Me._PaddockPlans
		End Get
		Set
			Me._PaddockPlans.Assign(value)
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Paddock_Cot_DayDegree", Storage:="_Cot_DayDegrees", ThisKey:="PaddockID", OtherKey:="PaddockID")>  _
    Public Property Cot_DayDegrees As EntitySet(Of Cot_DayDegree)
		Get
			Return Me._Cot_DayDegrees
		End Get
		Set
			Me._Cot_DayDegrees.Assign(value)
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Farm_Paddock", Storage:="_Farm", ThisKey:="FarmID", OtherKey:="FarmID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Farm As Farm
		Get
			Return Me._Farm.Entity
		End Get
		Set
			Dim previousValue As Farm = Me._Farm.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._Farm.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue IsNot Nothing) Then
                    Me._Farm.Entity = Nothing
                    previousValue.Paddocks.Remove(Me)
                End If
                Me._Farm.Entity = value
                If (value IsNot Nothing) Then
                    value.Paddocks.Add(Me)
                    Me._FarmID = value.FarmID
                Else
                    Me._FarmID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Farm")
            End If
		End Set
	End Property
	
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
    Public Sub New()
        MyBase.New
        Me._ManagementZones = New EntitySet(Of ManagementZone)(AddressOf Me.attach_ManagementZones, AddressOf Me.detach_ManagementZones)
		Me._RecommendationSoilMatePaddocks = New EntitySet(Of RecommendationSoilMatePaddock)(AddressOf Me.attach_RecommendationSoilMatePaddocks, AddressOf Me.detach_RecommendationSoilMatePaddocks)
		Me._LabTestPreloggedPaddocks = New EntitySet(Of LabTestPreloggedPaddock)(AddressOf Me.attach_LabTestPreloggedPaddocks, AddressOf Me.detach_LabTestPreloggedPaddocks)
		Me._PaddockPlans = New EntitySet(Of PaddockPlan)(AddressOf Me.attach_PaddockPlans, AddressOf Me.detach_PaddockPlans)
		Me._Cot_DayDegrees = New EntitySet(Of Cot_DayDegree)(AddressOf Me.attach_Cot_DayDegrees, AddressOf Me.detach_Cot_DayDegrees)
		Me._Farm = New EntityRef(Of Farm)
    End Sub
	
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
        entity.Paddock = Me
    End Sub
	
    Private Sub detach_ManagementZones(ByVal entity As ManagementZone)
        Me.SendPropertyChanging
        entity.Paddock = Nothing
    End Sub
	
    Private Sub attach_RecommendationSoilMatePaddocks(ByVal entity As RecommendationSoilMatePaddock)
        Me.SendPropertyChanging
        entity.Paddock = Me
    End Sub
	
    Private Sub detach_RecommendationSoilMatePaddocks(ByVal entity As RecommendationSoilMatePaddock)
        Me.SendPropertyChanging
        entity.Paddock = Nothing
    End Sub
	
    Private Sub attach_LabTestPreloggedPaddocks(ByVal entity As LabTestPreloggedPaddock)
        Me.SendPropertyChanging
        entity.Paddock = Me
    End Sub
	
    Private Sub detach_LabTestPreloggedPaddocks(ByVal entity As LabTestPreloggedPaddock)
        Me.SendPropertyChanging
        entity.Paddock = Nothing
    End Sub
	
    Private Sub attach_PaddockPlans(ByVal entity As PaddockPlan)
        Me.SendPropertyChanging
        entity.Paddock = Me
    End Sub
	
    Private Sub detach_PaddockPlans(ByVal entity As PaddockPlan)
        Me.SendPropertyChanging
        entity.Paddock = Nothing
    End Sub
	
    Private Sub attach_Cot_DayDegrees(ByVal entity As Cot_DayDegree)
        Me.SendPropertyChanging
        entity.Paddock = Me
    End Sub
	
    Private Sub detach_Cot_DayDegrees(ByVal entity As Cot_DayDegree)
        Me.SendPropertyChanging
        entity.Paddock = Nothing
    End Sub
End Class
