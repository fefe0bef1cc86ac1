' Maps one row of dbo.Ref_LabCalcAnalyte, which holds the keys of a Ref_Lab, a Ref_LabCalc and a
' Ref_Analyte, to an object that LINQ to SQL can track. Each column setter raises
' PropertyChanging, writes the field and raises PropertyChanged, and only when the value differs.
' Each of the three foreign-key IDs is kept in step with its EntityRef from both sides. Once a
' reference is loaded or assigned, its ID setter throws, and assigning a reference moves this row
' between the parents' Ref_LabCalcAnalytes lists and copies the parent's key into the ID field.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_LabCalcAnalyte")> _
Public Class Ref_LabCalcAnalyte
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _LabCalcAnalyteID As Integer
	
	Private _LabID As Integer
	
	Private _LabCalcID As Integer
	
	Private _AnalyteID As Integer
	
	Private _UpdateVer As Global.System.Data.Linq.Binary
	
	Private _Ref_Analyte As EntityRef(Of Ref_Analyte)
	
	Private _Ref_LabCalc As EntityRef(Of Ref_LabCalc)
	
	Private _Ref_Lab As EntityRef(Of Ref_Lab)
	
	Public Sub New()
		MyBase.New
		Me._Ref_Analyte = New EntityRef(Of Ref_Analyte)
		Me._Ref_LabCalc = New EntityRef(Of Ref_LabCalc)
		Me._Ref_Lab = New EntityRef(Of Ref_Lab)
	End Sub
	
	''' <summary>
	''' The key is not database-generated, so callers must set a unique value before insert; a new
	''' instance holds 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabCalcAnalyteID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property LabCalcAnalyteID() As Integer
		Get
			Return Me._LabCalcAnalyteID
		End Get
		Set
			If ((Me._LabCalcAnalyteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LabCalcAnalyteID = value
				Me.SendPropertyChanged("LabCalcAnalyteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabID", DbType:="Int NOT NULL")>  _
	Public Property LabID() As Integer
		Get
			Return Me._LabID
		End Get
		Set
			If ((Me._LabID = value)  _
						= false) Then
				' Changing the lab key after Ref_Lab is loaded or assigned would leave the two
				' disagreeing, so the change must go through Ref_Lab instead; LabCalcID and
				' AnalyteID below carry the same guard.
				If Me._Ref_Lab.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._LabID = value
				Me.SendPropertyChanged("LabID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabCalcID", DbType:="Int NOT NULL")>  _
	Public Property LabCalcID() As Integer
		Get
			Return Me._LabCalcID
		End Get
		Set
			If ((Me._LabCalcID = value)  _
						= false) Then
				If Me._Ref_LabCalc.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._LabCalcID = value
				Me.SendPropertyChanged("LabCalcID")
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
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._AnalyteID = value
				Me.SendPropertyChanged("AnalyteID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike the rowversion on OtherBlend, this is a plain Binary(8) column that is neither a
	''' version member nor database-generated, and it has UpdateCheck Never, so LINQ to SQL neither
	''' refreshes it nor checks it for concurrency and writes it as held.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Analyte_Ref_LabCalcAnalyte", Storage:="_Ref_Analyte", ThisKey:="AnalyteID", OtherKey:="AnalyteID", IsForeignKey:=true)>  _
	Public Property Ref_Analyte() As Ref_Analyte
		Get
			Return Me._Ref_Analyte.Entity
		End Get
		Set
			Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
			' Passes when the value differs or when the reference has never been loaded or
			' assigned, so even a first assignment of Nothing marks it assigned and resets
			' AnalyteID.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' Clearing here before the Remove, and setting before the Add below, means
					' that a callback from a parent's Ref_LabCalcAnalytes into this setter finds
					' an equal, assigned value and stops.
					Me._Ref_Analyte.Entity = Nothing
					previousValue.Ref_LabCalcAnalytes.Remove(Me)
				End If
				Me._Ref_Analyte.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.Ref_LabCalcAnalytes.Add(Me)
					' Copied straight into the field because the AnalyteID setter would now throw,
					' and only "Ref_Analyte" is announced. Example: assigning an analyte whose
					' AnalyteID is 12 sets this row's AnalyteID to 12, while assigning Nothing
					' sets it to 0.
					Me._AnalyteID = value.AnalyteID
				Else
					Me._AnalyteID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Ref_Analyte")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_LabCalc_Ref_LabCalcAnalyte", Storage:="_Ref_LabCalc", ThisKey:="LabCalcID", OtherKey:="LabCalcID", IsForeignKey:=true)>  _
	Public Property Ref_LabCalc() As Ref_LabCalc
		Get
			Return Me._Ref_LabCalc.Entity
		End Get
		Set
			Dim previousValue As Ref_LabCalc = Me._Ref_LabCalc.Entity
			' Same steps as Ref_Analyte, keeping LabCalcID in step with the assigned calculation
			' and resetting it to 0 when the reference is cleared.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_LabCalc.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Ref_LabCalc.Entity = Nothing
					previousValue.Ref_LabCalcAnalytes.Remove(Me)
				End If
				Me._Ref_LabCalc.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.Ref_LabCalcAnalytes.Add(Me)
					Me._LabCalcID = value.LabCalcID
				Else
					Me._LabCalcID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Ref_LabCalc")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Lab_Ref_LabCalcAnalyte", Storage:="_Ref_Lab", ThisKey:="LabID", OtherKey:="LabID", IsForeignKey:=true)>  _
	Public Property Ref_Lab() As Ref_Lab
		Get
			Return Me._Ref_Lab.Entity
		End Get
		Set
			Dim previousValue As Ref_Lab = Me._Ref_Lab.Entity
			' Same steps again for the lab, with LabID written directly so that the guarded LabID
			' setter is bypassed.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Lab.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					Me._Ref_Lab.Entity = Nothing
					previousValue.Ref_LabCalcAnalytes.Remove(Me)
				End If
				Me._Ref_Lab.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.Ref_LabCalcAnalytes.Add(Me)
					Me._LabID = value.LabID
				Else
					Me._LabID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Ref_Lab")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Every setter calls this before writing so the change tracker can keep the original values;
	''' the notice carries no property name.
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
End Class
