' Maps one row of dbo.Ref_Cotton_ProductionType, an identity key and a description, for LINQ to
' SQL change tracking; each setter skips an unchanged value and otherwise raises PropertyChanging,
' assigns the value, then raises PropertyChanged.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Ref_Cotton_ProductionType")> _
Public Class Ref_Cotton_ProductionType
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _Cotton_ProductionTypeID As Integer
	
	Private _Description As String
	
	Private _UpdateVer As System.Data.Linq.Binary
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' IsDbGenerated means the key comes from the database identity. AutoSync.OnInsert copies it
	''' back into the field once an insert is submitted, so until then a new object holds 0 unless
	''' the key is set.
	''' </summary>
	<Column(Storage:="_Cotton_ProductionTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
	Public Property Cotton_ProductionTypeID() As Integer
		Get
			Return Me._Cotton_ProductionTypeID
		End Get
		Set
			If ((Me._Cotton_ProductionTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Cotton_ProductionTypeID = value
				Me.SendPropertyChanged("Cotton_ProductionTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The 50-character limit and the non-null rule live only in the mapping; the setter accepts
	''' any string, including Nothing.
	''' </summary>
	<Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property Description() As String
		Get
			Return Me._Description
		End Get
		Set
			' Shared String.Equals compares ordinally and is case-sensitive, so changing "abc" to
			' "ABC" raises both events.
			If (String.Equals(Me._Description, value) = false) Then
				Me.SendPropertyChanging
				Me._Description = value
				Me.SendPropertyChanged("Description")
			End If
		End Set
	End Property
	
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
		' This tests the event's hidden backing field, so no event is raised when nothing is
		' subscribed.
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
