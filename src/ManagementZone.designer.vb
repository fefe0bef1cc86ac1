Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.ManagementZone")>  _
Public Class ManagementZone
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ManagementZoneID As Integer
	
	Private _PaddockID As Integer
	
	Private _SeasonYearID As Integer
	
	Private _ManagementZoneName As String
	
	Private _GeneralNotes As String
	
	Private _FertilizerNotes As String
	
	Private _Area As System.Nullable(Of Double)
	
	Private _UniqueRefLocal As System.Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _PaddockSections As EntitySet(Of PaddockSection)
	
	Private _Paddock As EntityRef(Of Paddock)
	
	Private _SeasonYear As EntityRef(Of SeasonYear)
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ManagementZoneID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property ManagementZoneID As Integer
		Get
			Return Me._ManagementZoneID
		End Get
		Set
			If ((Me._ManagementZoneID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ManagementZoneID = value
				Me.SendPropertyChanged("ManagementZoneID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PaddockID", DbType:="Int NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PaddockID As Integer
		Get
			Return Me._PaddockID
		End Get
		Set
			If ((Me._PaddockID = value)  _
						= false) Then
				If Me._Paddock.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._PaddockID = value
				Me.SendPropertyChanged("PaddockID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SeasonYearID", DbType:="Int NOT NULL", IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property SeasonYearID As Integer
		Get
			Return Me._SeasonYearID
		End Get
		Set
			If ((Me._SeasonYearID = value)  _
						= false) Then
				If Me._SeasonYear.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._SeasonYearID = value
				Me.SendPropertyChanged("SeasonYearID")
			End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ManagementZoneName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, IsPrimaryKey:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property ManagementZoneName As String
		Get
			Return Me._ManagementZoneName
		End Get
		Set
			If (String.Equals(Me._ManagementZoneName, value) = false) Then
				Me.SendPropertyChanging
				Me._ManagementZoneName = value
				Me.SendPropertyChanged("ManagementZoneName")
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
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ManagementZone_PaddockSection", Storage:="_PaddockSections", ThisKey:="ManagementZoneID", OtherKey:="ManagementZoneID")>  _
    Public Property PaddockSections As EntitySet(Of PaddockSection)
		Get
			Return Me._PaddockSections
		End Get
		Set
			Me._PaddockSections.Assign(value)
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Paddock_ManagementZone", Storage:="_Paddock", ThisKey:="PaddockID", OtherKey:="PaddockID", IsForeignKey:=true)>  _
    Public Property Paddock As Paddock
		Get
			Return Me._Paddock.Entity
		End Get
		Set
			Dim previousValue As Paddock = Me._Paddock.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._Paddock.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue IsNot Nothing) Then
                    Me._Paddock.Entity = Nothing
                    previousValue.ManagementZones.Remove(Me)
                End If
                Me._Paddock.Entity = value
                If (value IsNot Nothing) Then
                    value.ManagementZones.Add(Me)
                    Me._PaddockID = value.PaddockID
                Else
                    Me._PaddockID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Paddock")
            End If
		End Set
	End Property
	
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SeasonYear_ManagementZone", Storage:="_SeasonYear", ThisKey:="SeasonYearID", OtherKey:="SeasonYearID", IsForeignKey:=true)>  _
    Public Property SeasonYear As SeasonYear
		Get
			Return Me._SeasonYear.Entity
		End Get
		Set
			Dim previousValue As SeasonYear = Me._SeasonYear.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._SeasonYear.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue IsNot Nothing) Then
                    Me._SeasonYear.Entity = Nothing
                    previousValue.ManagementZones.Remove(Me)
                End If
                Me._SeasonYear.Entity = value
                If (value IsNot Nothing) Then
                    value.ManagementZones.Add(Me)
                    Me._SeasonYearID = value.SeasonYearID
                Else
                    Me._SeasonYearID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("SeasonYear")
            End If
		End Set
	End Property
	
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
    Public Sub New()
        MyBase.New
        Me._PaddockSections = New EntitySet(Of PaddockSection)(AddressOf Me.attach_PaddockSections, AddressOf Me.detach_PaddockSections)
		Me._Paddock = New EntityRef(Of Paddock)
		Me._SeasonYear = New EntityRef(Of SeasonYear)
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
	
    Private Sub attach_PaddockSections(ByVal entity As PaddockSection)
        Me.SendPropertyChanging
        entity.ManagementZone = Me
    End Sub
	
    Private Sub detach_PaddockSections(ByVal entity As PaddockSection)
        Me.SendPropertyChanging
        entity.ManagementZone = Nothing
    End Sub
End Class
