' A LINQ to SQL entity mapped to the dbo.LabTestRALTEVIA table, with one row tied to one LabTest
' through the shared LabTestID key. Each property setter compares the new value with the stored
' field and acts only when they differ. It then raises PropertyChanging, writes the field and
' raises PropertyChanged with the property name, so a tracking DataContext can record the original
' value before the change. The LabTest association keeps the reference, the LabTest's
' back-reference and LabTestID in step. Once that reference is loaded or assigned, LabTestID can
' no longer be set directly. UpdateVer is the database-generated version column, and every column
' is marked UpdateCheck.Never.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Linq

<Table(Name:="dbo.LabTestRALTEVIA")>
Public Class LabTestRALTEVIA
	Implements INotifyPropertyChanging, INotifyPropertyChanged


#Region " Constructor "
	Public Sub New()
		' CType(Nothing, ...) gives a default EntityRef that holds no entity and has
		' HasLoadedOrAssignedValue False, so LabTestID stays freely settable until the association
		' is loaded or assigned.
		Me._LabTest = CType(Nothing, EntityRef(Of LabTest))
	End Sub


#End Region

#Region " Properties "
	''' <summary>
	''' Serves as both the primary key and the foreign key to LabTest, so there is at most one row
	''' per LabTest.
	''' </summary>
	Private _LabTestID As Integer
	<Column(Storage:="_LabTestID", DbType:="Int NOT NULL", IsPrimaryKey:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property LabTestID() As Integer
		Get
			Return Me._LabTestID
		End Get
		Set(ByVal value As Integer)
			If (Me._LabTestID <> value) Then
				' Changing the key while a LabTest reference is held would leave the key and the
				' reference disagreeing. Once the reference is loaded or assigned, the key must be
				' changed by assigning the LabTest property.
				If Me._LabTest.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				' Raised before the field write so a change tracker still sees the old value when
				' the event fires.
				Me.SendPropertyChanging()
				Me._LabTestID = value
				Me.SendPropertyChanged("LabTestID")
			End If
		End Set
	End Property

	''' <summary>
	''' The column is NOT NULL but the field defaults to Date's zero value (year 1), which lies
	''' below SQL Server's datetime range (from 1753), so it must be assigned before an insert.
	''' </summary>
	Private _AnalysisDate As System.DateTime
	<Column(Storage:="_AnalysisDate", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property AnalysisDate() As System.DateTime
		Get
			Return Me._AnalysisDate
		End Get
		Set(ByVal value As System.DateTime)
			If (Me._AnalysisDate <> value) Then
				Me.SendPropertyChanging()
				Me._AnalysisDate = value
				Me.SendPropertyChanged("AnalysisDate")
			End If
		End Set
	End Property

	Private _ReceivedDate As System.DateTime
	<Column(Storage:="_ReceivedDate", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property ReceivedDate() As System.DateTime
		Get
			Return Me._ReceivedDate
		End Get
		Set(ByVal value As System.DateTime)
			If (Me._ReceivedDate <> value) Then
				Me.SendPropertyChanging()
				Me._ReceivedDate = value
				Me.SendPropertyChanged("ReceivedDate")
			End If
		End Set
	End Property

	Private _RALTEVIASampleTypeID As Integer
	<Column(Storage:="_RALTEVIASampleTypeID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property RALTEVIASampleTypeID() As Integer
		Get
			Return Me._RALTEVIASampleTypeID
		End Get
		Set(ByVal value As Integer)
			If (Me._RALTEVIASampleTypeID <> value) Then
				Me.SendPropertyChanging()
				Me._RALTEVIASampleTypeID = value
				Me.SendPropertyChanged("RALTEVIASampleTypeID")
			End If
		End Set
	End Property

	''' <summary>
	''' The shared String.Equals handles Nothing on either side. Nothing against Nothing counts as
	''' unchanged, but Nothing against "" counts as a change and raises both events. The setter does
	''' not check length against the 50-character column.
	''' </summary>
	Private _SampleTypeOther As String
	<Column(Storage:="_SampleTypeOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property SampleTypeOther() As String
		Get
			Return Me._SampleTypeOther
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._SampleTypeOther, value) = False Then
				Me.SendPropertyChanging()
				Me._SampleTypeOther = value
				Me.SendPropertyChanged("SampleTypeOther")
			End If
		End Set
	End Property

	Private _RALTEVIABacreHortiTypeID As Integer
	<Column(Storage:="_RALTEVIABacreHortiTypeID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property RALTEVIABacreHortiTypeID() As Integer
		Get
			Return Me._RALTEVIABacreHortiTypeID
		End Get
		Set(ByVal value As Integer)
			If (Me._RALTEVIABacreHortiTypeID <> value) Then
				Me.SendPropertyChanging()
				Me._RALTEVIABacreHortiTypeID = value
				Me.SendPropertyChanged("RALTEVIABacreHortiTypeID")
			End If
		End Set
	End Property

	Private _BacreHortiTypeOther As String
	<Column(Storage:="_BacreHortiTypeOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property BacreHortiTypeOther() As String
		Get
			Return Me._BacreHortiTypeOther
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._BacreHortiTypeOther, value) = False Then
				Me.SendPropertyChanging()
				Me._BacreHortiTypeOther = value
				Me.SendPropertyChanged("BacreHortiTypeOther")
			End If
		End Set
	End Property

	Private _RALTEVIAZoneID As Integer
	<Column(Storage:="_RALTEVIAZoneID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property RALTEVIAZoneID() As Integer
		Get
			Return Me._RALTEVIAZoneID
		End Get
		Set(ByVal value As Integer)
			If (Me._RALTEVIAZoneID <> value) Then
				Me.SendPropertyChanging()
				Me._RALTEVIAZoneID = value
				Me.SendPropertyChanged("RALTEVIAZoneID")
			End If
		End Set
	End Property

	''' <summary>
	''' Nullable Equals does not throw when empty. An empty value compared with an empty value is
	''' equal, and an empty value compared with 5 is not, so clearing a set value to Nothing is
	''' reported as a change and stored as NULL.
	''' </summary>
	Private _PU0BacreCropID? As Integer
	<Column(Storage:="_PU0BacreCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0BacreCropID() As Integer?
		Get
			Return Me._PU0BacreCropID
		End Get
		Set(ByVal value As Integer?)
			If (Me._PU0BacreCropID.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._PU0BacreCropID = value
				Me.SendPropertyChanged("PU0BacreCropID")
			End If
		End Set
	End Property

	Private _PU0BacreCropOther As String
	<Column(Storage:="_PU0BacreCropOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0BacreCropOther() As String
		Get
			Return Me._PU0BacreCropOther
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._PU0BacreCropOther, value) = False Then
				Me.SendPropertyChanging()
				Me._PU0BacreCropOther = value
				Me.SendPropertyChanged("PU0BacreCropOther")
			End If
		End Set
	End Property

	Private _PU0HortiCropID? As Integer
	<Column(Storage:="_PU0HortiCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0HortiCropID() As Integer?
		Get
			Return Me._PU0HortiCropID
		End Get
		Set(ByVal value As Integer?)
			If (Me._PU0HortiCropID.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._PU0HortiCropID = value
				Me.SendPropertyChanged("PU0HortiCropID")
			End If
		End Set
	End Property

	Private _PU0HortiCropOther As String
	<Column(Storage:="_PU0HortiCropOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0HortiCropOther() As String
		Get
			Return Me._PU0HortiCropOther
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._PU0HortiCropOther, value) = False Then
				Me.SendPropertyChanging()
				Me._PU0HortiCropOther = value
				Me.SendPropertyChanged("PU0HortiCropOther")
			End If
		End Set
	End Property

	Private _PU1BacreCropID? As Integer
	<Column(Storage:="_PU1BacreCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU1BacreCropID() As Integer?
		Get
			Return Me._PU1BacreCropID
		End Get
		Set(ByVal value As Integer?)
			If (Me._PU1BacreCropID.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._PU1BacreCropID = value
				Me.SendPropertyChanged("PU1BacreCropID")
			End If
		End Set
	End Property

	Private _PU1BacreCropOther As String
	<Column(Storage:="_PU1BacreCropOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU1BacreCropOther() As String
		Get
			Return Me._PU1BacreCropOther
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._PU1BacreCropOther, value) = False Then
				Me.SendPropertyChanging()
				Me._PU1BacreCropOther = value
				Me.SendPropertyChanged("PU1BacreCropOther")
			End If
		End Set
	End Property

	Private _PU1HortiCropID? As Integer
	<Column(Storage:="_PU1HortiCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU1HortiCropID() As Integer?
		Get
			Return Me._PU1HortiCropID
		End Get
		Set(ByVal value As Integer?)
			If (Me._PU1HortiCropID.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._PU1HortiCropID = value
				Me.SendPropertyChanged("PU1HortiCropID")
			End If
		End Set
	End Property

	Private _PU1HortiCropOther As String
	<Column(Storage:="_PU1HortiCropOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU1HortiCropOther() As String
		Get
			Return Me._PU1HortiCropOther
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._PU1HortiCropOther, value) = False Then
				Me.SendPropertyChanging()
				Me._PU1HortiCropOther = value
				Me.SendPropertyChanged("PU1HortiCropOther")
			End If
		End Set
	End Property

	Private _PU0CropVariety As String
	<Column(Storage:="_PU0CropVariety", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0CropVariety() As String
		Get
			Return Me._PU0CropVariety
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._PU0CropVariety, value) = False Then
				Me.SendPropertyChanging()
				Me._PU0CropVariety = value
				Me.SendPropertyChanged("PU0CropVariety")
			End If
		End Set
	End Property

	''' <summary>
	''' Comparison is exact on the Double value. For example, 0.1 + 0.2 differs from 0.3 and is
	''' reported as a change, while Double.NaN compared with NaN counts as unchanged.
	''' </summary>
	Private _PU0CropTargetYield? As Double
	<Column(Storage:="_PU0CropTargetYield", DbType:="Float", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0CropTargetYield() As Double?
		Get
			Return Me._PU0CropTargetYield
		End Get
		Set(ByVal value As Double?)
			If (Me._PU0CropTargetYield.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._PU0CropTargetYield = value
				Me.SendPropertyChanged("PU0CropTargetYield")
			End If
		End Set
	End Property

	Private _PU0CropTargetQuality As String
	<Column(Storage:="_PU0CropTargetQuality", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property PU0CropTargetQuality() As String
		Get
			Return Me._PU0CropTargetQuality
		End Get
		Set(ByVal value As String)
			If String.Equals(Me._PU0CropTargetQuality, value) = False Then
				Me.SendPropertyChanging()
				Me._PU0CropTargetQuality = value
				Me.SendPropertyChanged("PU0CropTargetQuality")
			End If
		End Set
	End Property


#End Region

#Region " Accessory Properties and Methods "
	''' <summary>
	''' Nothing in this class fills in DateCreated or DateModified, so callers must set them. Like
	''' AnalysisDate, they are NOT NULL datetime columns and cannot keep the default Date value.
	''' </summary>
	Private _DateCreated As Date
	<Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property DateCreated() As Date
		Get
			Return _DateCreated
		End Get
		Set(ByVal value As Date)
			If _DateCreated <> value Then
				Me.SendPropertyChanging()
				Me._DateCreated = value
				Me.SendPropertyChanged("DateCreated")
			End If
		End Set
	End Property

	Private _DateModified As Date
	<Column(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property DateModified() As Date
		Get
			Return _DateModified
		End Get
		Set(ByVal value As Date)
			If _DateModified <> value Then
				Me.SendPropertyChanging()
				Me._DateModified = value
				Me.SendPropertyChanged("DateModified")
			End If
		End Set
	End Property

	Private _UpdateVer As Binary
	''' <summary>
	''' IsDbGenerated with AutoSync.Always makes LINQ to SQL read the new rowversion back after
	''' every insert and update. IsVersion makes it the column compared for update conflicts, so
	''' callers normally never assign it.
	''' </summary>
	<Column(Storage:="_UpdateVer", DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, AutoSync:=AutoSync.Always, UpdateCheck:=UpdateCheck.Never)> _
	Public Property UpdateVer() As Binary
		Get
			Return Me._UpdateVer
		End Get
		Set(ByVal value As Binary)
			' Object.Equals handles Nothing on either side before deferring to Binary's own
			' Equals.
			If Object.Equals(Me._UpdateVer, value) = False Then
				Me.SendPropertyChanging()
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property

#End Region

#Region " Foreign Keys "

#Region " LabTestRALTEVIA "
	''' <summary>
	''' Holds the associated LabTest, which is either loaded from the database or assigned through
	''' the LabTest property.
	''' </summary>
	Private _LabTest As EntityRef(Of LabTest)

	''' <summary>
	''' Both sides join on LabTestID, and IsForeignKey marks this table as the one holding the
	''' foreign key.
	''' </summary>
	<Association(Name:="LabTest_LabTestRALTEVIA", Storage:="_LabTest", ThisKey:="LabTestID", OtherKey:="LabTestID", IsForeignKey:=True)> _
	Public Property LabTest() As LabTest
		Get
			Return Me._LabTest.Entity
		End Get
		Set(ByVal value As LabTest)
			Dim previousValue As LabTest = Me._LabTest.Entity
			' The second condition lets an assignment go through even when the value equals the
			' current Nothing but nothing has been loaded or assigned yet. This marks the
			' reference as assigned and locks LabTestID.
			If ((Object.Equals(previousValue, value) = False) _
				OrElse (Me._LabTest.HasLoadedOrAssignedValue = False)) Then
				Me.SendPropertyChanging()
				' The old LabTest is detached first: this side's reference is cleared before the
				' old entity's back-reference, so both sides end up pointing at nothing.
				If (Not (previousValue) Is Nothing) Then
					Me._LabTest.Entity = Nothing
					previousValue.LabTestRALTEVIA = Nothing
				End If
				Me._LabTest.Entity = value
				If (value Is Nothing) Then
					' Writes the field directly rather than through the LabTestID setter, which
					' would now throw because the reference has just been assigned. This also
					' means no separate LabTestID events are raised.
					Me._LabTestID = CType(Nothing, Integer)
				Else
					value.LabTestRALTEVIA = Me
					' The key is copied from the new parent, so assigning a LabTest whose
					' LabTestID is 42 sets this row's LabTestID to 42.
					Me._LabTestID = value.LabTestID
				End If
				Me.SendPropertyChanged("LabTest")
			End If
		End Set
	End Property

#End Region

#End Region

#Region " Events "
	''' <summary>
	''' PropertyChanging is always raised before a field changes and PropertyChanged after it, each
	''' only when the value actually differs.
	''' </summary>
	Public Event PropertyChanging(ByVal sender As Object, ByVal e As PropertyChangingEventArgs) Implements INotifyPropertyChanging.PropertyChanging
	Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' Overridable so a derived class can intercept or extend the notification, for example to
	''' update DateModified.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub

	''' <summary>
	''' A single shared args instance with an empty property name is reused for every
	''' PropertyChanging event. This avoids an allocation per change, but listeners cannot tell from
	''' it which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub
#End Region

End Class
