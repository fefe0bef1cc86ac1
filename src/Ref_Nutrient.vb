' Holds one nutrient row as a change-tracked LINQ to SQL entity and serves as the parent side of
' five one-to-many associations, each matched on NutrientID. Its scalar properties raise
' PropertyChanging before and PropertyChanged after a real change and do nothing when the value is
' unchanged. Each child collection is an EntitySet whose attach and detach handlers point the
' child's Ref_Nutrient at this nutrient or clear it, so adding to or removing from a set is how a
' child moves between nutrients. For Ref_Component, that back-assignment also copies this
' nutrient's NutrientID into the child.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Nutrient")>  _
Public Class Ref_Nutrient
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Shared by every PropertyChanging event raised here, so listeners receive an empty property
	''' name.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _NutrientID As Integer
	
	Private _NutrientName As String
	
	Private _ApplyUnit As String
	
	Private _Info As String
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _Active As Boolean
	
	Private _Ref_Analytes As EntitySet(Of Ref_Analyte)
	
	Private _OtherBlendNutrients As EntitySet(Of OtherBlendNutrient)
	
	Private _Ref_Components As EntitySet(Of Ref_Component)
	
	Private _Ref_Sugar_MillByProduct_Credits As EntitySet(Of Ref_Sugar_MillByProduct_Credit)
	
	Private _Ref_Sugar_LegumeCrop_Credits As EntitySet(Of Ref_Sugar_LegumeCrop_Credit)
	
	''' <summary>
	''' All five sets are built with their handler pairs here, so a new nutrient exposes empty sets
	''' rather than Nothing and every later add or remove reaches a handler.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._Ref_Analytes = New EntitySet(Of Ref_Analyte)(AddressOf Me.attach_Ref_Analytes, AddressOf Me.detach_Ref_Analytes)
		Me._OtherBlendNutrients = New EntitySet(Of OtherBlendNutrient)(AddressOf Me.attach_OtherBlendNutrients, AddressOf Me.detach_OtherBlendNutrients)
		Me._Ref_Components = New EntitySet(Of Ref_Component)(AddressOf Me.attach_Ref_Components, AddressOf Me.detach_Ref_Components)
		Me._Ref_Sugar_MillByProduct_Credits = New EntitySet(Of Ref_Sugar_MillByProduct_Credit)(AddressOf Me.attach_Ref_Sugar_MillByProduct_Credits, AddressOf Me.detach_Ref_Sugar_MillByProduct_Credits)
		Me._Ref_Sugar_LegumeCrop_Credits = New EntitySet(Of Ref_Sugar_LegumeCrop_Credit)(AddressOf Me.attach_Ref_Sugar_LegumeCrop_Credits, AddressOf Me.detach_Ref_Sugar_LegumeCrop_Credits)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NutrientID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property NutrientID() As Integer
		Get
			Return Me._NutrientID
		End Get
		Set
			' Changing the key here touches no attached children; a Ref_Component keeps the
			' NutrientID it copied when it was attached.
			If ((Me._NutrientID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._NutrientID = value
				Me.SendPropertyChanged("NutrientID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NutrientName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property NutrientName() As String
		Get
			Return Me._NutrientName
		End Get
		Set
			' String.Equals is ordinal and case-sensitive, so changing "abc" to "ABC" counts as a
			' change and raises both events.
			If (String.Equals(Me._NutrientName, value) = false) Then
				Me.SendPropertyChanging
				Me._NutrientName = value
				Me.SendPropertyChanged("NutrientName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ApplyUnit", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property ApplyUnit() As String
		Get
			Return Me._ApplyUnit
		End Get
		Set
			If (String.Equals(Me._ApplyUnit, value) = false) Then
				Me.SendPropertyChanging
				Me._ApplyUnit = value
				Me.SendPropertyChanged("ApplyUnit")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never keeps this large text column out of the optimistic-concurrency comparison
	''' on update and delete, so a concurrent change to it is not detected by that comparison.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Info", DbType:="NText", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Info() As String
		Get
			Return Me._Info
		End Get
		Set
			If (String.Equals(Me._Info, value) = false) Then
				Me.SendPropertyChanging
				Me._Info = value
				Me.SendPropertyChanged("Info")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' Object.Equals compares Binary values by content, so a new instance holding the same
			' bytes is not a change.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_Ref_Analyte", Storage:="_Ref_Analytes", ThisKey:="NutrientID", OtherKey:="NutrientID")>  _
	Public Property Ref_Analytes() As EntitySet(Of Ref_Analyte)
		Get
			Return Me._Ref_Analytes
		End Get
		Set
			' Assign swaps in the given sequence; each dropped entity passes through the matching
			' detach handler and each new one through the attach handler.
			Me._Ref_Analytes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_OtherBlendNutrient", Storage:="_OtherBlendNutrients", ThisKey:="NutrientID", OtherKey:="NutrientID")>  _
	Public Property OtherBlendNutrients() As EntitySet(Of OtherBlendNutrient)
		Get
			Return Me._OtherBlendNutrients
		End Get
		Set
			Me._OtherBlendNutrients.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_Ref_Component", Storage:="_Ref_Components", ThisKey:="NutrientID", OtherKey:="NutrientID")>  _
	Public Property Ref_Components() As EntitySet(Of Ref_Component)
		Get
			Return Me._Ref_Components
		End Get
		Set
			Me._Ref_Components.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_Ref_Sugar_MillByProduct_Credit", Storage:="_Ref_Sugar_MillByProduct_Credits", ThisKey:="NutrientID", OtherKey:="NutrientID")>  _
	Public Property Ref_Sugar_MillByProduct_Credits() As EntitySet(Of Ref_Sugar_MillByProduct_Credit)
		Get
			Return Me._Ref_Sugar_MillByProduct_Credits
		End Get
		Set
			Me._Ref_Sugar_MillByProduct_Credits.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_Ref_Sugar_LegumeCrop_Credit", Storage:="_Ref_Sugar_LegumeCrop_Credits", ThisKey:="NutrientID", OtherKey:="NutrientID")>  _
	Public Property Ref_Sugar_LegumeCrop_Credits() As EntitySet(Of Ref_Sugar_LegumeCrop_Credit)
		Get
			Return Me._Ref_Sugar_LegumeCrop_Credits
		End Get
		Set
			Me._Ref_Sugar_LegumeCrop_Credits.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before a field changes so a change tracker can snapshot original values; the attach
	''' and detach handlers also call it, so altering any child set reports this nutrient as
	''' changing.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Runs when an entity enters Ref_Analytes; what the child's Ref_Nutrient setter then does with
	''' its own key is defined on that child type.
	''' </summary>
	Private Sub attach_Ref_Analytes(ByVal entity As Ref_Analyte)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Me
	End Sub
	
	Private Sub detach_Ref_Analytes(ByVal entity As Ref_Analyte)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Nothing
	End Sub
	
	''' <summary>
	''' Same pattern for OtherBlendNutrients: report this nutrient as changing, then point the child
	''' at it.
	''' </summary>
	Private Sub attach_OtherBlendNutrients(ByVal entity As OtherBlendNutrient)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Me
	End Sub
	
	Private Sub detach_OtherBlendNutrients(ByVal entity As OtherBlendNutrient)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Nothing
	End Sub
	
	''' <summary>
	''' For Ref_Component the setter called here removes the child from any previous nutrient's set,
	''' adds it to this one's, and copies this NutrientID into it.
	''' </summary>
	Private Sub attach_Ref_Components(ByVal entity As Ref_Component)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Me
	End Sub
	
	''' <summary>
	''' For Ref_Component, clearing the reference also sets that child's NutrientID to Nothing.
	''' </summary>
	Private Sub detach_Ref_Components(ByVal entity As Ref_Component)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Nothing
	End Sub
	
	''' <summary>
	''' The Ref_Sugar credit sets use the same attach and detach pattern as the sets above.
	''' </summary>
	Private Sub attach_Ref_Sugar_MillByProduct_Credits(ByVal entity As Ref_Sugar_MillByProduct_Credit)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Me
	End Sub
	
	Private Sub detach_Ref_Sugar_MillByProduct_Credits(ByVal entity As Ref_Sugar_MillByProduct_Credit)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Nothing
	End Sub
	
	Private Sub attach_Ref_Sugar_LegumeCrop_Credits(ByVal entity As Ref_Sugar_LegumeCrop_Credit)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Me
	End Sub
	
	''' <summary>
	''' As with every detach handler here, the child is only unlinked from this nutrient; nothing in
	''' this class deletes it.
	''' </summary>
	Private Sub detach_Ref_Sugar_LegumeCrop_Credits(ByVal entity As Ref_Sugar_LegumeCrop_Credit)
		Me.SendPropertyChanging
		entity.Ref_Nutrient = Nothing
	End Sub
End Class
