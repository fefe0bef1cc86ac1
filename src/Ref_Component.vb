' Holds one component row as a change-tracked LINQ to SQL entity, keeping column values in private
' fields behind properties that raise PropertyChanging before and PropertyChanged after each real
' change. The Ref_Nutrient property and the NutrientID column must agree, and the Ref_Nutrient
' setter keeps the nutrient's Ref_Components set in step. Every add to or removal from
' RALVATEC_Components passes through the attach and detach handlers. Setters that see an unchanged
' value do nothing, which is what ends the two-way updates instead of looping.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.ComponentModel

''' <summary>
''' Maps to dbo.Ref_Component. It belongs to at most one nutrient through a nullable NutrientID and
''' is the parent of RALVATEC_Component rows keyed on ComponentID.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_Component")>  _
Public Class Ref_Component
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance serves every PropertyChanging event, so listeners get an empty property
	''' name and cannot tell which member is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _ComponentID As Integer
	
	Private _NutrientID As System.Nullable(Of Integer)
	
	Private _Description As String
	
	Private _SeqNo As System.Nullable(Of Integer)
	
	Private _Unit As String
	
	Private _Weighting As System.Nullable(Of Double)
	
	Private _RALVATECComponentYN As Boolean
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _Active As Boolean
	
	Private _RALVATEC_Components As EntitySet(Of RALVATEC_Component)
	
	Private _Ref_Nutrient As EntityRef(Of Ref_Nutrient)
	
	''' <summary>
	''' The nutrient reference starts empty, so HasLoadedOrAssignedValue stays false until a
	''' nutrient is loaded or assigned.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._RALVATEC_Components = New EntitySet(Of RALVATEC_Component)(AddressOf Me.attach_RALVATEC_Components, AddressOf Me.detach_RALVATEC_Components)
		Me._Ref_Nutrient = CType(Nothing, EntityRef(Of Ref_Nutrient))
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ComponentID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property ComponentID() As Integer
		Get
			Return Me._ComponentID
		End Get
		Set
			If ((Me._ComponentID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ComponentID = value
				Me.SendPropertyChanged("ComponentID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NutrientID", DbType:="Int")>  _
	Public Property NutrientID() As System.Nullable(Of Integer)
		Get
			Return Me._NutrientID
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal, so assigning Nothing to a null
			' key raises no events.
			If ((Me._NutrientID.Equals(value) = false)  _
						= true) Then
				' Once a nutrient is loaded or assigned, the key may change only through
				' Ref_Nutrient; a direct write throws so the key and the object cannot disagree.
				If Me._Ref_Nutrient.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._NutrientID = value
				Me.SendPropertyChanged("NutrientID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SeqNo", DbType:="Int")>  _
	Public Property SeqNo() As System.Nullable(Of Integer)
		Get
			Return Me._SeqNo
		End Get
		Set
			If ((Me._SeqNo.Equals(value) = false)  _
						= true) Then
				Me.SendPropertyChanging
				Me._SeqNo = value
				Me.SendPropertyChanged("SeqNo")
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Weighting", DbType:="Float")>  _
	Public Property Weighting() As System.Nullable(Of Double)
		Get
			Return Me._Weighting
		End Get
		Set
			If ((Me._Weighting.Equals(value) = false)  _
						= true) Then
				Me.SendPropertyChanging
				Me._Weighting = value
				Me.SendPropertyChanged("Weighting")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECComponentYN", DbType:="Bit NOT NULL")>  _
	Public Property RALVATECComponentYN() As Boolean
		Get
			Return Me._RALVATECComponentYN
		End Get
		Set
			If ((Me._RALVATECComponentYN = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._RALVATECComponentYN = value
				Me.SendPropertyChanged("RALVATECComponentYN")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never leaves this column out of the optimistic-concurrency comparison made on
	''' update and delete.
	''' </summary>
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Component_RALVATEC_Component", Storage:="_RALVATEC_Components", ThisKey:="ComponentID", OtherKey:="ComponentID")>  _
	Public Property RALVATEC_Components() As EntitySet(Of RALVATEC_Component)
		Get
			Return Me._RALVATEC_Components
		End Get
		Set
			' Assign replaces the set's contents with the given sequence, sending dropped and
			' added entities through the detach and attach handlers.
			Me._RALVATEC_Components.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Nutrient_Ref_Component", Storage:="_Ref_Nutrient", ThisKey:="NutrientID", OtherKey:="NutrientID", IsForeignKey:=true)>  _
	Public Property Ref_Nutrient() As Ref_Nutrient
		Get
			Return Me._Ref_Nutrient.Entity
		End Get
		Set
			Dim previousValue As Ref_Nutrient = Me._Ref_Nutrient.Entity
			' The OrElse lets the body run even for an equal value when no nutrient has been
			' loaded or assigned, so setting Nothing then still clears NutrientID, e.g. from 5 to
			' Nothing.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Nutrient.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((Not (previousValue) Is Nothing)  _
							= true) Then
					' Clearing the reference before Remove matters: Remove runs the nutrient's
					' detach handler, which sets this property to Nothing again, and that nested
					' call finds the values equal and stops.
					Me._Ref_Nutrient.Entity = Nothing
					previousValue.Ref_Components.Remove(Me)
				End If
				' Likewise the new entity is stored before Add, because Add runs the nutrient's
				' attach handler, which assigns Me back here; the nested call sees the same loaded
				' entity and returns.
				Me._Ref_Nutrient.Entity = value
				If ((Not (value) Is Nothing)  _
							= true) Then
					value.Ref_Components.Add(Me)
					' The key is copied from the parent at this point; a later change to the
					' parent's NutrientID is not pushed into this field.
					Me._NutrientID = value.NutrientID
				Else
					Me._NutrientID = Nothing
				End If
				Me.SendPropertyChanged("Ref_Nutrient")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before a field is written so a listener such as the DataContext change tracker can
	''' capture the original values first.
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
	
	Private Sub attach_RALVATEC_Components(ByVal entity As RALVATEC_Component)
		Me.SendPropertyChanging
		' The RALVATEC_Component's own setter keeps its ComponentID in step with this component.
		entity.Ref_Component = Me
	End Sub
	
	''' <summary>
	''' Removal mirrors attach: this component is reported as changing, then the child's reference
	''' is cleared.
	''' </summary>
	Private Sub detach_RALVATEC_Components(ByVal entity As RALVATEC_Component)
		Me.SendPropertyChanging
		entity.Ref_Component = Nothing
	End Sub
End Class
