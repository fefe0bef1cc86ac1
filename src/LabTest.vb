' Maps one row of the dbo.LabTest table to an object for LINQ to SQL, with a property per column
' and properties for its related rows. Every scalar setter does nothing when the value is
' unchanged; otherwise it raises PropertyChanging, writes the field, then raises PropertyChanged,
' so the change tracker is warned before any write. Foreign-key ID setters refuse to change once
' the matching parent reference has been loaded or assigned, so the ID and the reference cannot
' disagree. Reference setters and the collection attach/detach callbacks update both ends of each
' relationship, which keeps the object graph consistent without a database round trip.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System

''' <summary>
''' Every column below is declared with UpdateCheck.Never, so conflict detection on update relies
''' only on the UpdateVer rowversion column rather than on comparing each original value.
''' </summary>
<Table(Name:="dbo.LabTest")> _
Public Class LabTest
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance is reused for every PropertyChanging raise, so that event never says
	''' which property is changing; only PropertyChanged carries the property name.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Filled in by the database identity on insert; until SubmitChanges runs, a new instance holds
	''' the Integer default.
	''' </summary>
	Private _LabTestID As Integer
	
	''' <summary>
	''' Written by the LabTestGroupID setter and also directly by the LabTestGroup setter, which
	''' skips this column's own notifications.
	''' </summary>
	Private _LabTestGroupID As Integer
	
	''' <summary>
	''' Nullable because the PaddockSection link is optional; Nothing here means the row has no
	''' section.
	''' </summary>
	Private _PaddockSectionID As System.Nullable(Of Integer)
	
	Private _Sequence As Integer
	
	Private _TestTypeID As Integer
	
	Private _ReportRef As String
	
	Private _SampleBagRef As String
	
	Private _SampleDate As Date
	
	Private _PlantingDate As System.Nullable(Of Date)
	
	Private _CropID As Integer
	
	Private _CropOther As String
	
	Private _CropVariety As String
	
	Private _GrowthStageID As Integer
	
	Private _GrowthStageOther As String
	
	Private _UniqueRefLocal As System.Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	''' <summary>
	''' Holds the server-generated rowversion that LINQ to SQL compares on update and delete.
	''' </summary>
	Private _UpdateVer As System.Data.Linq.Binary
	
	Private _ResultSourceID As Integer
	
	Private _Barcode As String
	
	Private _AnalysisDate As System.Nullable(Of Date)
	
	Private _ReceivedDate As System.Nullable(Of Date)
	
	Private _Lab_LatitudeGPS As String
	
	Private _Lab_LongitudeGPS As String
	
	Private _Lab_Altitude As String
	
	Private _Lab_GridReference As String
	
	Private _LatitudeGPS As System.Nullable(Of Double)
	
	Private _LongitudeGPS As System.Nullable(Of Double)
	
	''' <summary>
	''' Child collections are built in the constructor and never replaced; their setters copy
	''' contents through Assign instead.
	''' </summary>
	Private _LabTestAnalytes As EntitySet(Of LabTestAnalyte)
	
	Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)
	
	''' <summary>
	''' The three single-row references here sit on the keyless side of one-to-one links, so
	''' assigning them changes no column of this row.
	''' </summary>
	Private _LabTestRALTEVIA As EntityRef(Of LabTestRALTEVIA)
	
	Private _LabTestRALTEVIASoil As EntityRef(Of LabTestRALTEVIASoil)
	
	Private _LabTestRALTEVIAPlant As EntityRef(Of LabTestRALTEVIAPlant)
	
	Private _RecommendationEvaluations As EntitySet(Of RecommendationEvaluation)
	
	''' <summary>
	''' Parent references; each one's setter also rewrites the matching ID field so the two stay in
	''' step.
	''' </summary>
	Private _PaddockSection As EntityRef(Of PaddockSection)
	
	Private _TestType As EntityRef(Of TestType)
	
	Private _LabTestGroup As EntityRef(Of LabTestGroup)
	
	Private _Ref_Crop As EntityRef(Of Ref_Crop)
	
    ''' <summary>
    ''' Runs for both new objects and objects materialised from a query, so every relationship
    ''' member is ready before any property is touched.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The attach and detach callbacks passed here run whenever an item is added to or removed
        ' from the set, and they set the child's back-reference.
        Me._LabTestAnalytes = New EntitySet(Of LabTestAnalyte)(AddressOf Me.attach_LabTestAnalytes, AddressOf Me.detach_LabTestAnalytes)
        Me._LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
        ' A default EntityRef has neither a loaded nor an assigned value, so the foreign-key
        ' guards stay open until the reference is read from the database or set.
        Me._LabTestRALTEVIA = CType(Nothing, EntityRef(Of LabTestRALTEVIA))
        Me._LabTestRALTEVIASoil = CType(Nothing, EntityRef(Of LabTestRALTEVIASoil))
        Me._LabTestRALTEVIAPlant = CType(Nothing, EntityRef(Of LabTestRALTEVIAPlant))
        Me._RecommendationEvaluations = New EntitySet(Of RecommendationEvaluation)(AddressOf Me.attach_RecommendationEvaluations, AddressOf Me.detach_RecommendationEvaluations)
        Me._PaddockSection = CType(Nothing, EntityRef(Of PaddockSection))
        Me._TestType = CType(Nothing, EntityRef(Of TestType))
        Me._LabTestGroup = CType(Nothing, EntityRef(Of LabTestGroup))
        Me._Ref_Crop = CType(Nothing, EntityRef(Of Ref_Crop))
    End Sub
	
	''' <summary>
	''' AutoSync.OnInsert copies the generated identity back into _LabTestID after the insert, so
	''' child rows added later can use the new key.
	''' </summary>
	<Column(Storage:="_LabTestID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LabTestID() As Integer
		Get
			Return Me._LabTestID
		End Get
		Set
			' Skipping equal values avoids raising notifications, and so avoids marking the entity
			' as modified, for a no-op assignment.
			If ((Me._LabTestID = value)  _
						= false) Then
				' PropertyChanging must come before the write so the change tracker can keep the
				' original value for the update.
				Me.SendPropertyChanging
				Me._LabTestID = value
				Me.SendPropertyChanged("LabTestID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_LabTestGroupID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LabTestGroupID() As Integer
		Get
			Return Me._LabTestGroupID
		End Get
		Set
			If ((Me._LabTestGroupID = value)  _
						= false) Then
				' After the group has been read or set, the ID can only move by setting
				' LabTestGroup; changing it here would leave the ID pointing at a different group
				' from the loaded object.
				If Me._LabTestGroup.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._LabTestGroupID = value
				Me.SendPropertyChanged("LabTestGroupID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_PaddockSectionID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PaddockSectionID() As System.Nullable(Of Integer)
		Get
			Return Me._PaddockSectionID
		End Get
		Set
			' Nullable.Equals treats two Nothing values as equal, so setting Nothing over Nothing
			' raises no events.
			If (Me._PaddockSectionID.Equals(value) = false) Then
				If Me._PaddockSection.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._PaddockSectionID = value
				Me.SendPropertyChanged("PaddockSectionID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Sequence", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Sequence() As Integer
		Get
			Return Me._Sequence
		End Get
		Set
			If ((Me._Sequence = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Sequence = value
				Me.SendPropertyChanged("Sequence")
			End If
		End Set
	End Property
	
	<Column(Storage:="_TestTypeID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property TestTypeID() As Integer
		Get
			Return Me._TestTypeID
		End Get
		Set
			If ((Me._TestTypeID = value)  _
						= false) Then
				If Me._TestType.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._TestTypeID = value
				Me.SendPropertyChanged("TestTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter itself accepts Nothing and does no length check; NOT NULL and the VarChar(20)
	''' limit are enforced only when the row is written.
	''' </summary>
	<Column(Storage:="_ReportRef", DbType:="VarChar(20) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property ReportRef() As String
		Get
			Return Me._ReportRef
		End Get
		Set
			' The shared String.Equals is ordinal and handles Nothing on either side, so changing
			' only the case, such as "r1" to "R1", counts as a change.
			If (String.Equals(Me._ReportRef, value) = false) Then
				Me.SendPropertyChanging
				Me._ReportRef = value
				Me.SendPropertyChanged("ReportRef")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SampleBagRef", DbType:="VarChar(20) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SampleBagRef() As String
		Get
			Return Me._SampleBagRef
		End Get
		Set
			If (String.Equals(Me._SampleBagRef, value) = false) Then
				Me.SendPropertyChanging
				Me._SampleBagRef = value
				Me.SendPropertyChanged("SampleBagRef")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SampleDate", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SampleDate() As Date
		Get
			Return Me._SampleDate
		End Get
		Set
			' DateTime equality compares ticks only, so a value that differs from the stored one
			' only in its Kind is treated as unchanged and is not saved.
			If ((Me._SampleDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SampleDate = value
				Me.SendPropertyChanged("SampleDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_PlantingDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PlantingDate() As System.Nullable(Of Date)
		Get
			Return Me._PlantingDate
		End Get
		Set
			If (Me._PlantingDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PlantingDate = value
				Me.SendPropertyChanged("PlantingDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' CropID carries a guard because Ref_Crop is mapped to this column.
	''' </summary>
	<Column(Storage:="_CropID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CropID() As Integer
		Get
			Return Me._CropID
		End Get
		Set
			If ((Me._CropID = value)  _
						= false) Then
				' Once Ref_Crop is loaded or assigned, change the crop through that property
				' instead of through CropID.
				If Me._Ref_Crop.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._CropID = value
				Me.SendPropertyChanged("CropID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CropOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CropOther() As String
		Get
			Return Me._CropOther
		End Get
		Set
			If (String.Equals(Me._CropOther, value) = false) Then
				Me.SendPropertyChanging
				Me._CropOther = value
				Me.SendPropertyChanged("CropOther")
			End If
		End Set
	End Property
	
	<Column(Storage:="_CropVariety", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CropVariety() As String
		Get
			Return Me._CropVariety
		End Get
		Set
			If (String.Equals(Me._CropVariety, value) = false) Then
				Me.SendPropertyChanging
				Me._CropVariety = value
				Me.SendPropertyChanged("CropVariety")
			End If
		End Set
	End Property
	
	''' <summary>
	''' No association is mapped to this ID, so unlike CropID it can be changed freely.
	''' </summary>
	<Column(Storage:="_GrowthStageID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property GrowthStageID() As Integer
		Get
			Return Me._GrowthStageID
		End Get
		Set
			If ((Me._GrowthStageID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._GrowthStageID = value
				Me.SendPropertyChanged("GrowthStageID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_GrowthStageOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property GrowthStageOther() As String
		Get
			Return Me._GrowthStageOther
		End Get
		Set
			If (String.Equals(Me._GrowthStageOther, value) = false) Then
				Me.SendPropertyChanging
				Me._GrowthStageOther = value
				Me.SendPropertyChanged("GrowthStageOther")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Not database-generated; the caller must supply the Guid, and a new instance holds Guid.Empty
	''' until one is set.
	''' </summary>
	<Column(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UniqueRefLocal() As System.Guid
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
	
	''' <summary>
	''' Neither date is filled in automatically by this class; callers are responsible for setting
	''' them before insert or update.
	''' </summary>
	<Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Column(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	''' <summary>
	''' AutoSync.Always refreshes this value from the database after every insert and update, so the
	''' next update compares against the latest version.
	''' </summary>
	<Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' Binary overrides Equals to compare contents, so an identical version copied from
			' elsewhere does not count as a change.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Like GrowthStageID, this ID has no mapped reference and no guard.
	''' </summary>
	<Column(Storage:="_ResultSourceID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property ResultSourceID() As Integer
		Get
			Return Me._ResultSourceID
		End Get
		Set
			If ((Me._ResultSourceID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ResultSourceID = value
				Me.SendPropertyChanged("ResultSourceID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Barcode", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Barcode() As String
		Get
			Return Me._Barcode
		End Get
		Set
			If (String.Equals(Me._Barcode, value) = false) Then
				Me.SendPropertyChanging
				Me._Barcode = value
				Me.SendPropertyChanged("Barcode")
			End If
		End Set
	End Property
	
	<Column(Storage:="_AnalysisDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property AnalysisDate() As System.Nullable(Of Date)
		Get
			Return Me._AnalysisDate
		End Get
		Set
			If (Me._AnalysisDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._AnalysisDate = value
				Me.SendPropertyChanged("AnalysisDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_ReceivedDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property ReceivedDate() As System.Nullable(Of Date)
		Get
			Return Me._ReceivedDate
		End Get
		Set
			If (Me._ReceivedDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._ReceivedDate = value
				Me.SendPropertyChanged("ReceivedDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' These Lab_ position fields are kept as text, separately from the numeric LatitudeGPS and
	''' LongitudeGPS columns, and no conversion happens between them.
	''' </summary>
	<Column(Storage:="_Lab_LatitudeGPS", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Lab_LatitudeGPS() As String
		Get
			Return Me._Lab_LatitudeGPS
		End Get
		Set
			If (String.Equals(Me._Lab_LatitudeGPS, value) = false) Then
				Me.SendPropertyChanging
				Me._Lab_LatitudeGPS = value
				Me.SendPropertyChanged("Lab_LatitudeGPS")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Lab_LongitudeGPS", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Lab_LongitudeGPS() As String
		Get
			Return Me._Lab_LongitudeGPS
		End Get
		Set
			If (String.Equals(Me._Lab_LongitudeGPS, value) = false) Then
				Me.SendPropertyChanging
				Me._Lab_LongitudeGPS = value
				Me.SendPropertyChanged("Lab_LongitudeGPS")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Lab_Altitude", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Lab_Altitude() As String
		Get
			Return Me._Lab_Altitude
		End Get
		Set
			If (String.Equals(Me._Lab_Altitude, value) = false) Then
				Me.SendPropertyChanging
				Me._Lab_Altitude = value
				Me.SendPropertyChanged("Lab_Altitude")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Lab_GridReference", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Lab_GridReference() As String
		Get
			Return Me._Lab_GridReference
		End Get
		Set
			If (String.Equals(Me._Lab_GridReference, value) = false) Then
				Me.SendPropertyChanging
				Me._Lab_GridReference = value
				Me.SendPropertyChanged("Lab_GridReference")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stored as Float; Nothing means no coordinate was recorded.
	''' </summary>
	<Column(Storage:="_LatitudeGPS", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LatitudeGPS() As System.Nullable(Of Double)
		Get
			Return Me._LatitudeGPS
		End Get
		Set
			' Nullable(Of Double).Equals uses Double.Equals, under which NaN equals NaN, so
			' assigning NaN twice raises events only the first time.
			If (Me._LatitudeGPS.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LatitudeGPS = value
				Me.SendPropertyChanged("LatitudeGPS")
			End If
		End Set
	End Property
	
	<Column(Storage:="_LongitudeGPS", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LongitudeGPS() As System.Nullable(Of Double)
		Get
			Return Me._LongitudeGPS
		End Get
		Set
			If (Me._LongitudeGPS.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._LongitudeGPS = value
				Me.SendPropertyChanged("LongitudeGPS")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-many: each LabTestAnalyte whose LabTestID equals this row's key belongs here.
	''' </summary>
	<Association(Name:="LabTest_LabTestAnalyte", Storage:="_LabTestAnalytes", ThisKey:="LabTestID", OtherKey:="LabTestID")>  _
	Public Property LabTestAnalytes() As EntitySet(Of LabTestAnalyte)
		Get
			Return Me._LabTestAnalytes
		End Get
		Set
			' Assign swaps the contents of the existing set, firing detach for items that leave
			' and attach for items that arrive, rather than replacing the set object.
			Me._LabTestAnalytes.Assign(value)
		End Set
	End Property
	
	<Association(Name:="LabTest_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="LabTestID", OtherKey:="LabTestID")>  _
	Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
		Get
			Return Me._LabTestPreloggeds
		End Get
		Set
			Me._LabTestPreloggeds.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey false means the key column lives on the LabTestRALTEVIA side, so this setter
	''' changes only references and never LabTestID.
	''' </summary>
	<Association(Name:="LabTest_LabTestRALTEVIA", Storage:="_LabTestRALTEVIA", ThisKey:="LabTestID", OtherKey:="LabTestID", IsUnique:=true, IsForeignKey:=false)>  _
	Public Property LabTestRALTEVIA() As LabTestRALTEVIA
		Get
			Return Me._LabTestRALTEVIA.Entity
		End Get
		Set
			Dim previousValue As LabTestRALTEVIA = Me._LabTestRALTEVIA.Entity
			' The extra HasLoadedOrAssignedValue test makes a first assignment go through even
			' when it equals the current Nothing, which marks the reference as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._LabTestRALTEVIA.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					' The slot is emptied before the old child is told to let go, so if that
					' child's LabTest setter reaches back into this property it finds nothing left
					' to clear.
					Me._LabTestRALTEVIA.Entity = Nothing
					previousValue.LabTest = Nothing
				End If
				Me._LabTestRALTEVIA.Entity = value
				If (value Is Nothing = false) Then
					' Setting the child's back-reference is what gives the child this row's key,
					' since the key column lives on the child's side.
					value.LabTest = Me
				End If
				Me.SendPropertyChanged("LabTestRALTEVIA")
			End If
		End Set
	End Property
	
	<Association(Name:="LabTest_LabTestRALTEVIASoil", Storage:="_LabTestRALTEVIASoil", ThisKey:="LabTestID", OtherKey:="LabTestID", IsUnique:=true, IsForeignKey:=false)>  _
	Public Property LabTestRALTEVIASoil() As LabTestRALTEVIASoil
		Get
			Return Me._LabTestRALTEVIASoil.Entity
		End Get
		Set
			' Same two-sided update as LabTestRALTEVIA, for the soil one-to-one link.
			Dim previousValue As LabTestRALTEVIASoil = Me._LabTestRALTEVIASoil.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._LabTestRALTEVIASoil.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					Me._LabTestRALTEVIASoil.Entity = Nothing
					previousValue.LabTest = Nothing
				End If
				Me._LabTestRALTEVIASoil.Entity = value
				If (value Is Nothing = false) Then
					value.LabTest = Me
				End If
				Me.SendPropertyChanged("LabTestRALTEVIASoil")
			End If
		End Set
	End Property
	
	<Association(Name:="LabTest_LabTestRALTEVIAPlant", Storage:="_LabTestRALTEVIAPlant", ThisKey:="LabTestID", OtherKey:="LabTestID", IsUnique:=true, IsForeignKey:=false)>  _
	Public Property LabTestRALTEVIAPlant() As LabTestRALTEVIAPlant
		Get
			Return Me._LabTestRALTEVIAPlant.Entity
		End Get
		Set
			' Same two-sided update as LabTestRALTEVIA, for the plant one-to-one link.
			Dim previousValue As LabTestRALTEVIAPlant = Me._LabTestRALTEVIAPlant.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._LabTestRALTEVIAPlant.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					Me._LabTestRALTEVIAPlant.Entity = Nothing
					previousValue.LabTest = Nothing
				End If
				Me._LabTestRALTEVIAPlant.Entity = value
				If (value Is Nothing = false) Then
					value.LabTest = Me
				End If
				Me.SendPropertyChanged("LabTestRALTEVIAPlant")
			End If
		End Set
	End Property
	
	<Association(Name:="LabTest_RecommendationEvaluation", Storage:="_RecommendationEvaluations", ThisKey:="LabTestID", OtherKey:="LabTestID")>  _
	Public Property RecommendationEvaluations() As EntitySet(Of RecommendationEvaluation)
		Get
			Return Me._RecommendationEvaluations
		End Get
		Set
			' Goes through Assign, so attach_RecommendationEvaluations and
			' detach_RecommendationEvaluations run for each item that comes or goes.
			Me._RecommendationEvaluations.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey true: this row holds the key, so this setter must keep _PaddockSectionID in
	''' step with the reference.
	''' </summary>
	<Association(Name:="PaddockSection_LabTest", Storage:="_PaddockSection", ThisKey:="PaddockSectionID", OtherKey:="PaddockSectionID", IsForeignKey:=true)>  _
	Public Property PaddockSection() As PaddockSection
		Get
			Return Me._PaddockSection.Entity
		End Get
		Set
			' The old parent is captured before the slot is changed, so it can be removed from its
			' LabTests collection.
			Dim previousValue As PaddockSection = Me._PaddockSection.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._PaddockSection.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					Me._PaddockSection.Entity = Nothing
					' Removing from the old parent's collection keeps that parent from still
					' listing this test after the move.
					previousValue.LabTests.Remove(Me)
				End If
				Me._PaddockSection.Entity = value
				If (value Is Nothing = false) Then
					value.LabTests.Add(Me)
					' The ID field is written directly, bypassing the PaddockSectionID guard,
					' which would otherwise throw now that a value is assigned.
					Me._PaddockSectionID = value.PaddockSectionID
				Else
					' A new Nullable has no value, so clearing the section stores NULL in the
					' column.
					Me._PaddockSectionID = New Nullable(Of Integer)
				End If
				Me.SendPropertyChanged("PaddockSection")
			End If
		End Set
	End Property
	
	<Association(Name:="TestType_LabTest", Storage:="_TestType", ThisKey:="TestTypeID", OtherKey:="TestTypeID", IsForeignKey:=true)>  _
	Public Property TestType() As TestType
		Get
			Return Me._TestType.Entity
		End Get
		Set
			' Same pattern as PaddockSection, but TestTypeID is a non-nullable Integer.
			Dim previousValue As TestType = Me._TestType.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._TestType.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					Me._TestType.Entity = Nothing
					previousValue.LabTests.Remove(Me)
				End If
				Me._TestType.Entity = value
				If (value Is Nothing = false) Then
					value.LabTests.Add(Me)
					Me._TestTypeID = value.TestTypeID
				Else
					' CType(Nothing, Integer) is 0, so setting TestType to Nothing leaves
					' TestTypeID at 0 rather than NULL, which the NOT NULL column will still
					' accept as a value.
					Me._TestTypeID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("TestType")
			End If
		End Set
	End Property
	
	<Association(Name:="LabTestGroup_LabTest", Storage:="_LabTestGroup", ThisKey:="LabTestGroupID", OtherKey:="LabTestGroupID", IsForeignKey:=true)>  _
	Public Property LabTestGroup() As LabTestGroup
		Get
			Return Me._LabTestGroup.Entity
		End Get
		Set
			' Same pattern as TestType; clearing the group sets LabTestGroupID to 0.
			Dim previousValue As LabTestGroup = Me._LabTestGroup.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._LabTestGroup.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					Me._LabTestGroup.Entity = Nothing
					previousValue.LabTests.Remove(Me)
				End If
				Me._LabTestGroup.Entity = value
				If (value Is Nothing = false) Then
					value.LabTests.Add(Me)
					Me._LabTestGroupID = value.LabTestGroupID
				Else
					' As with TestType, 0 is written because the column cannot hold NULL.
					Me._LabTestGroupID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("LabTestGroup")
			End If
		End Set
	End Property
	
	<Association(Name:="Ref_Crop_LabTest", Storage:="_Ref_Crop", ThisKey:="CropID", OtherKey:="CropID", IsForeignKey:=true)>  _
	Public Property Ref_Crop() As Ref_Crop
		Get
			Return Me._Ref_Crop.Entity
		End Get
		Set
			' Same pattern as TestType for the crop link; clearing Ref_Crop sets CropID to 0.
			Dim previousValue As Ref_Crop = Me._Ref_Crop.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Ref_Crop.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (previousValue Is Nothing = false) Then
					Me._Ref_Crop.Entity = Nothing
					previousValue.LabTests.Remove(Me)
				End If
				Me._Ref_Crop.Entity = value
				If (value Is Nothing = false) Then
					value.LabTests.Add(Me)
					Me._CropID = value.CropID
				Else
					Me._CropID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Ref_Crop")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Raised before any mapped value changes; the change tracker subscribes to this.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Overridable so a subclass can add work around every change notification.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the delegate field Visual Basic creates for the event; it is
		' Nothing when there are no subscribers, so nothing is raised then.
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Raised after the field is written, carrying the changed property's name, unlike
	''' PropertyChanging.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			' A new event-args object is made per call because each carries a different property
			' name.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Called by the LabTestAnalytes set on add; it warns of a change to this row, then points the
	''' child's LabTest at this row so both ends agree.
	''' </summary>
	Private Sub attach_LabTestAnalytes(ByVal entity As LabTestAnalyte)
		Me.SendPropertyChanging
		entity.LabTest = Me
	End Sub
	
	''' <summary>
	''' Called on removal; clearing the child's back-reference detaches it from this test.
	''' </summary>
	Private Sub detach_LabTestAnalytes(ByVal entity As LabTestAnalyte)
		Me.SendPropertyChanging
		entity.LabTest = Nothing
	End Sub
	
	''' <summary>
	''' Same attach behaviour as for analytes, applied to the LabTestPreloggeds set.
	''' </summary>
	Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
		Me.SendPropertyChanging
		entity.LabTest = Me
	End Sub
	
	''' <summary>
	''' Same detach behaviour as for analytes, applied to the LabTestPreloggeds set.
	''' </summary>
	Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
		Me.SendPropertyChanging
		entity.LabTest = Nothing
	End Sub
	
	''' <summary>
	''' Same attach behaviour, applied to the RecommendationEvaluations set.
	''' </summary>
	Private Sub attach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
		Me.SendPropertyChanging
		entity.LabTest = Me
	End Sub
	
	''' <summary>
	''' Same detach behaviour, applied to the RecommendationEvaluations set.
	''' </summary>
	Private Sub detach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
		Me.SendPropertyChanging
		entity.LabTest = Nothing
	End Sub
End Class
