' Maps one row of dbo.AnalyteSoilTextureImport as a LINQ to SQL entity that links a lab and a soil
' texture under an import alias. Each setter compares with the stored value, raises
' PropertyChanging, writes the field and then raises PropertyChanged. Each foreign-key integer
' shares state with its EntityRef association. The key can be set directly only while that
' association is unloaded and unassigned, and assigning the association rewrites the key and
' updates both parents' child collections.
Imports System
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.AnalyteSoilTextureImport")> _
Public Class AnalyteSoilTextureImport
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name is used for every PropertyChanging
	''' notification, so listeners are not told which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	#Region "inner member"
	Private _AnalyteSoilTextureImportID As Integer
	
	Private _LabID As Integer
	
	Private _SoilTextureID As Integer
	
	Private _ImportAlias As String
	
	Private _UpdateVer As Binary
	
	Private _Ref_Lab As EntityRef(Of Ref_Lab)
	
	Private _Ref_SoilTexture As EntityRef(Of Ref_SoilTexture)
	#End Region
	
	''' <summary>
	''' Both EntityRef holders must exist before any association accessor runs, because those
	''' accessors dereference them directly.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._Ref_Lab = New EntityRef(Of Ref_Lab)
		Me._Ref_SoilTexture = New EntityRef(Of Ref_SoilTexture)
	End Sub
	
	
	<Column(Storage:="_AnalyteSoilTextureImportID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property AnalyteSoilTextureImportID() As Integer
		Get
			Return Me._AnalyteSoilTextureImportID
		End Get
		Set
			' Equal values are skipped, so re-assigning the same key raises neither event.
			If ((Me._AnalyteSoilTextureImportID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._AnalyteSoilTextureImportID = value
				Me.SendPropertyChanged("AnalyteSoilTextureImportID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_LabID", DbType:="Int NOT NULL")>  _
	Public Property LabID() As Integer
		Get
			Return Me._LabID
		End Get
		Set
			If ((Me._LabID = value)  _
						= false) Then
				' Once Ref_Lab is loaded or assigned, the association owns the key, so a different
				' LabID throws here instead of contradicting it; re-setting the same value still
				' passes silently.
				If Me._Ref_Lab.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._LabID = value
				Me.SendPropertyChanged("LabID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SoilTextureID", DbType:="Int NOT NULL")>  _
	Public Property SoilTextureID() As Integer
		Get
			Return Me._SoilTextureID
		End Get
		Set
			If ((Me._SoilTextureID = value)  _
						= false) Then
				If Me._Ref_SoilTexture.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._SoilTextureID = value
				Me.SendPropertyChanged("SoilTextureID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ImportAlias", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property ImportAlias() As String
		Get
			Return Me._ImportAlias
		End Get
		Set
			' String.Equals compares ordinally, so a change of letter case alone, such as Sand to
			' SAND, counts as a change.
			If (String.Equals(Me._ImportAlias, value) = false) Then
				Me.SendPropertyChanging
				Me._ImportAlias = value
				Me.SendPropertyChanged("ImportAlias")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never keeps this column out of the optimistic concurrency comparison LINQ to SQL
	''' makes on update and delete; the setter compares Binary values by their bytes.
	''' </summary>
	<Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As Binary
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
	
	<Association(Name:="Ref_Lab_AnalyteSoilTextureImport", Storage:="_Ref_Lab", ThisKey:="LabID", OtherKey:="LabID", IsForeignKey:=true)>  _
	Public Property Ref_Lab() As Ref_Lab
		Get
			Return Me._Ref_Lab.Entity
		End Get
		Set
			Dim previousValue As Ref_Lab = Me._Ref_Lab.Entity
			' The body also runs when the reference was never loaded or assigned, so assigning
			' Nothing to a fresh entity still raises both events.
			If (((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Lab.HasLoadedOrAssignedValue = false)) _
						= true) Then
				Me.SendPropertyChanging
				' The reference is cleared first, and then this entity is removed from the old
				' lab's collection.
				If (Not (previousValue) Is Nothing) Then
					Me._Ref_Lab.Entity = Nothing
					previousValue.AnalyteSoilTextureImports.Remove(Me)
				End If
				Me._Ref_Lab.Entity = value
				If (value Is Nothing) Then
					' Nothing assigned to an Integer field gives 0, so detaching the lab leaves
					' LabID at 0; attaching a lab whose LabID is 7 sets it to 7.
					Me._LabID = Nothing
				Else
					value.AnalyteSoilTextureImports.Add(Me)
					Me._LabID = value.LabID
				End If
				Me.SendPropertyChanged("Ref_Lab")
			End If
		End Set
	End Property
	
	<Association(Name:="Ref_SoilTexture_AnalyteSoilTextureImport", Storage:="_Ref_SoilTexture", ThisKey:="SoilTextureID", OtherKey:="SoilTextureID", IsForeignKey:=true)>  _
	Public Property Ref_SoilTexture() As Ref_SoilTexture
		Get
			Return Me._Ref_SoilTexture.Entity
		End Get
		Set
			Dim previousValue As Ref_SoilTexture = Me._Ref_SoilTexture.Entity
			If (((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_SoilTexture.HasLoadedOrAssignedValue = false)) _
						= true) Then
				Me.SendPropertyChanging
				' This follows the same steps as Ref_Lab: the old soil texture loses this entity,
				' and SoilTextureID follows the new one or becomes 0 for Nothing.
				If (Not (previousValue) Is Nothing) Then
					Me._Ref_SoilTexture.Entity = Nothing
					previousValue.AnalyteSoilTextureImports.Remove(Me)
				End If
				Me._Ref_SoilTexture.Entity = value
				If (value Is Nothing) Then
					Me._SoilTextureID = Nothing
				Else
					value.AnalyteSoilTextureImports.Add(Me)
					Me._SoilTextureID = value.SoilTextureID
				End If
				Me.SendPropertyChanged("Ref_SoilTexture")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' This is raised after the write, naming the association for Ref_Lab and Ref_SoilTexture
	''' rather than the key field each one also updates.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
