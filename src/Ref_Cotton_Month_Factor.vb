' Maps one row of dbo.Ref_Cotton_Month_Factor to an object for LINQ to SQL, which loads rows
' straight into the private storage fields named in each Column attribute. Each setter ignores an
' unchanged value. Otherwise it raises PropertyChanging, stores the value and raises
' PropertyChanged with the property's name, which lets a DataContext track edits.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Ref_Cotton_Month_Factor")> _
Public Class Ref_Cotton_Month_Factor
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance serves every object and property, so PropertyChanging handlers learn
	''' only which object is changing, not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Cotton_Month_FactorID As Integer
	
	Private _Description As String
	
	Private _Factor As Decimal
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' The database assigns this identity key, and AutoSync.OnInsert reads the new value back into
	''' the field after an insert is submitted.
	''' </summary>
	<Column(Storage:="_Cotton_Month_FactorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Cotton_Month_FactorID() As Integer
		Get
			Return Me._Cotton_Month_FactorID
		End Get
		Set
			If ((Me._Cotton_Month_FactorID = value)  _
						= false) Then
				' This is raised before the field changes so that a change tracker can still read
				' the old value.
				Me.SendPropertyChanging
				Me._Cotton_Month_FactorID = value
				Me.SendPropertyChanged("Cotton_Month_FactorID")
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
			' Decimal equality ignores scale, so setting 1.00 when 1.0 is stored raises no events.
			If ((Me._Factor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Factor = value
				Me.SendPropertyChanged("Factor")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never keeps this column out of the conflict check on update. Columns without an
	''' UpdateCheck setting are compared against their original values instead.
	''' </summary>
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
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
