' Maps one row of dbo.Ref_Cotton_SoilStructure_Factor, a description paired with a two-place
' decimal factor, for LINQ to SQL. Rows are loaded straight into the storage fields named by the
' Column attributes. Edits made through the setters raise PropertyChanging before the new value is
' stored and PropertyChanged after it, so a DataContext can record the original value.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Ref_Cotton_SoilStructure_Factor")> _
Public Class Ref_Cotton_SoilStructure_Factor
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' These empty-name arguments are built once per type and reused for every change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Cotton_SoilStructure_FactorID As Integer
	
	Private _Description As String
	
	Private _Factor As Decimal
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_Cotton_SoilStructure_FactorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Cotton_SoilStructure_FactorID() As Integer
		Get
			Return Me._Cotton_SoilStructure_FactorID
		End Get
		Set
			' Unchanged values return early, so reassigning the loaded key raises no events.
			If ((Me._Cotton_SoilStructure_FactorID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Cotton_SoilStructure_FactorID = value
				Me.SendPropertyChanged("Cotton_SoilStructure_FactorID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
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
	
	<Column(Storage:="_Factor", DbType:="Decimal(18,2) NOT NULL")>  _
	Public Property Factor() As Decimal
		Get
			Return Me._Factor
		End Get
		Set
			' Values are compared by amount, not scale: 2.5 against a stored 2.50 is equal and
			' leaves the field untouched.
			If ((Me._Factor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Factor = value
				Me.SendPropertyChanged("Factor")
			End If
		End Set
	End Property
	
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' The version bytes are compared as a whole value. UpdateCheck.Never keeps this column
			' out of the update's conflict check.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			' Handlers see the name passed here, so it has to match the property name for bindings
			' to refresh.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
