Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.OtherBlendNutrient")>  _
Public Class OtherBlendNutrient
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	#Region "Private Fields"
	Private _OtherBlendNutrientID As Integer
	
	Private _OtherBlendID As Integer
	
	Private _NutrientID As Integer
	
	Private _NutrientPercent As Double
	
	Private _UniqueRefLocal As Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _OtherBlend As EntityRef(Of OtherBlend)

	Private _Ref_Nutrient As EntityRef(Of Ref_Nutrient)
	#End Region
	
	#Region "Lightweigth Events"
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	#End Region
	
	#Region "Lightweigth Methods"
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		_OtherBlend = CType(Nothing,EntityRef(Of OtherBlend))
		_Ref_Nutrient = CType(Nothing,EntityRef(Of Ref_Nutrient))
	End Sub
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	#End Region
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OtherBlendNutrientID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property OtherBlendNutrientID() As Integer
		Get
			Return Me._OtherBlendNutrientID
		End Get
		Set
			If ((Me._OtherBlendNutrientID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._OtherBlendNutrientID = value
				Me.SendPropertyChanged("OtherBlendNutrientID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OtherBlendID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property OtherBlendID() As Integer
		Get
			Return Me._OtherBlendID
		End Get
		Set
			If ((Me._OtherBlendID = value)  _
						= false) Then
				If Me._OtherBlend.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._OtherBlendID = value
				Me.SendPropertyChanged("OtherBlendID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NutrientID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property NutrientID() As Integer
		Get
			Return Me._NutrientID
		End Get
		Set
			If ((Me._NutrientID = value)  _
						= false) Then
				If Me._Ref_Nutrient.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._NutrientID = value
				Me.SendPropertyChanged("NutrientID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NutrientPercent", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property NutrientPercent() As Double
		Get
			Return Me._NutrientPercent
		End Get
		Set
			If ((Me._NutrientPercent = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._NutrientPercent = value
				Me.SendPropertyChanged("NutrientPercent")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UniqueRefLocal() As Guid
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="OtherBlend_OtherBlendNutrient", Storage:="_OtherBlend", ThisKey:="OtherBlendID", OtherKey:="OtherBlendID", IsForeignKey:=true)>  _
	Public Property OtherBlend() As OtherBlend
		Get
			Return Me._OtherBlend.Entity
		End Get
		Set
			Dim previousValue As OtherBlend = Me._OtherBlend.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._OtherBlend.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._OtherBlend.Entity = Nothing
					previousValue.OtherBlendNutrients.Remove(Me)
				End If
				Me._OtherBlend.Entity = value
				If (Not (value) Is Nothing) Then
					value.OtherBlendNutrients.Add(Me)
					Me._OtherBlendID = value.OtherBlendID
				Else
					Me._OtherBlendID = Nothing
				End If
				Me.SendPropertyChanged("OtherBlend")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_OtherBlendNutrient", Storage:="_Ref_Nutrient", ThisKey:="NutrientID", OtherKey:="NutrientID", IsForeignKey:=true)>  _
	Public Property Ref_Nutrient() As Ref_Nutrient
		Get
			Return Me._Ref_Nutrient.Entity
		End Get
		Set
			Dim previousValue As Ref_Nutrient = Me._Ref_Nutrient.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Nutrient.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Ref_Nutrient.Entity = Nothing
					previousValue.OtherBlendNutrients.Remove(Me)
				End If
				Me._Ref_Nutrient.Entity = value
				If (Not (value) Is Nothing) Then
					value.OtherBlendNutrients.Add(Me)
					Me._NutrientID = value.NutrientID
				Else
					Me._NutrientID = Nothing
				End If
				Me.SendPropertyChanged("Ref_Nutrient")
			End If
		End Set
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Location")>  _
Public Class Location
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	#Region "Private Fields"
	Private _LocationID As Integer
	
	Private _LocationName As String
	
	Private _CottonClimateFactor As System.Nullable(Of Decimal)
	
	Private _ReferenceDetails As String
	
	Private _CreatedUserID As Integer
	
	Private _CreatedDateTime As Date
	
	Private _ModifiedUserID As Integer
	
	Private _ModifiedDateTime As Date
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)
	
	Private _LocationSoils As EntitySet(Of LocationSoil)
	
	Private _RecommendationSoilMates As EntitySet(Of RecommendationSoilMate)
	
	Private _CropLocations As EntitySet(Of CropLocation)
	#End Region
	
	#Region "Lightweigth Events"
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	#End Region
	
	#Region "Lightweigth Methods"
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		_LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
		_LocationSoils = New EntitySet(Of LocationSoil)(AddressOf Me.attach_LocationSoils, AddressOf Me.detach_LocationSoils)
		_RecommendationSoilMates = New EntitySet(Of RecommendationSoilMate)(AddressOf Me.attach_RecommendationSoilMates, AddressOf Me.detach_RecommendationSoilMates)
		_CropLocations = New EntitySet(Of CropLocation)(AddressOf Me.attach_CropLocations, AddressOf Me.detach_CropLocations)
	End Sub
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	#End Region
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property LocationName() As String
		Get
			Return Me._LocationName
		End Get
		Set
			If (String.Equals(Me._LocationName, value) = false) Then
				Me.SendPropertyChanging
				Me._LocationName = value
				Me.SendPropertyChanged("LocationName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CottonClimateFactor", DbType:="Decimal(18,2)")>  _
	Public Property CottonClimateFactor() As System.Nullable(Of Decimal)
		Get
			Return Me._CottonClimateFactor
		End Get
		Set
			If (Me._CottonClimateFactor.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._CottonClimateFactor = value
				Me.SendPropertyChanged("CottonClimateFactor")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReferenceDetails", DbType:="Text", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property ReferenceDetails() As String
		Get
			Return Me._ReferenceDetails
		End Get
		Set
			If (String.Equals(Me._ReferenceDetails, value) = false) Then
				Me.SendPropertyChanging
				Me._ReferenceDetails = value
				Me.SendPropertyChanged("ReferenceDetails")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedUserID", DbType:="Int NOT NULL")>  _
	Public Property CreatedUserID() As Integer
		Get
			Return Me._CreatedUserID
		End Get
		Set
			If ((Me._CreatedUserID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreatedUserID = value
				Me.SendPropertyChanged("CreatedUserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedDateTime", DbType:="DateTime NOT NULL")>  _
	Public Property CreatedDateTime() As Date
		Get
			Return Me._CreatedDateTime
		End Get
		Set
			If ((Me._CreatedDateTime = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreatedDateTime = value
				Me.SendPropertyChanged("CreatedDateTime")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedUserID", DbType:="Int NOT NULL")>  _
	Public Property ModifiedUserID() As Integer
		Get
			Return Me._ModifiedUserID
		End Get
		Set
			If ((Me._ModifiedUserID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedUserID = value
				Me.SendPropertyChanged("ModifiedUserID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDateTime", DbType:="DateTime NOT NULL")>  _
	Public Property ModifiedDateTime() As Date
		Get
			Return Me._ModifiedDateTime
		End Get
		Set
			If ((Me._ModifiedDateTime = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ModifiedDateTime = value
				Me.SendPropertyChanged("ModifiedDateTime")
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="LocationID", OtherKey:="LocationID")>  _
	Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
		Get
			Return Me._LabTestPreloggeds
		End Get
		Set
			Me._LabTestPreloggeds.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_LocationSoil", Storage:="_LocationSoils", ThisKey:="LocationID", OtherKey:="LocationID")>  _
	Public Property LocationSoils() As EntitySet(Of LocationSoil)
		Get
			Return Me._LocationSoils
		End Get
		Set
			Me._LocationSoils.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_RecommendationSoilMate", Storage:="_RecommendationSoilMates", ThisKey:="LocationID", OtherKey:="LocationID")>  _
	Public Property RecommendationSoilMates() As EntitySet(Of RecommendationSoilMate)
		Get
			Return Me._RecommendationSoilMates
		End Get
		Set
			Me._RecommendationSoilMates.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_CropLocation", Storage:="_CropLocations", ThisKey:="LocationID", OtherKey:="LocationID")>  _
	Public Property CropLocations() As EntitySet(Of CropLocation)
		Get
			Return Me._CropLocations
		End Get
		Set
			Me._CropLocations.Assign(value)
		End Set
	End Property
	
	Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
		Me.SendPropertyChanging
		entity.Location = Me
	End Sub
	
	Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
		Me.SendPropertyChanging
		entity.Location = Nothing
	End Sub
	
	Private Sub attach_LocationSoils(ByVal entity As LocationSoil)
		Me.SendPropertyChanging
		entity.Location = Me
	End Sub
	
	Private Sub detach_LocationSoils(ByVal entity As LocationSoil)
		Me.SendPropertyChanging
		entity.Location = Nothing
	End Sub
	
	Private Sub attach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
		Me.SendPropertyChanging
		entity.Location = Me
	End Sub
	
	Private Sub detach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
		Me.SendPropertyChanging
		entity.Location = Nothing
	End Sub
	
	Private Sub attach_CropLocations(ByVal entity As CropLocation)
		Me.SendPropertyChanging
		entity.Location = Me
	End Sub
	
	Private Sub detach_CropLocations(ByVal entity As CropLocation)
		Me.SendPropertyChanging
		entity.Location = Nothing
	End Sub
End Class
