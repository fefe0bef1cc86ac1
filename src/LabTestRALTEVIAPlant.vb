' Maps one row of dbo.LabTestRALTEVIAPlant as a LINQ to SQL entity. Its key LabTestID is also its
' foreign key to LabTest, so each LabTest has at most one such row. Every setter returns early
' when the value is unchanged. Otherwise it raises PropertyChanging, stores the field, then raises
' PropertyChanged with the property name, and a change tracker watching these events sees the
' edit. The LabTest property keeps both ends of the link in step and copies the key. The
' database-generated UpdateVer column is the version used to detect conflicting updates.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.LabTestRALTEVIAPlant")>  _
Public Class LabTestRALTEVIAPlant
	Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance is passed on every changing notification, so the event args do not say
    ''' which property is about to change; only the later PropertyChanged event carries the name.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Primary key and foreign key at once, so it also decides which LabTest this row belongs to.
	''' </summary>
	Private _LabTestID As Integer
	
	Private _PlantWeight As System.Nullable(Of Double)
	
	Private _PlantCount As System.Nullable(Of Integer)
	
	Private _PlantingDate As System.Nullable(Of Date)
	
	Private _EmergenceDate As System.Nullable(Of Date)
	
	Private _EmergenceDay As System.Nullable(Of Integer)
	
	Private _EmergenceDaySince As System.Nullable(Of Integer)
	
	Private _RALTEVIABacrePlantPartID As System.Nullable(Of Integer)
	
	Private _BacrePlantPartOther As String
	
	Private _RALTEVIAHortiPlantPartID As System.Nullable(Of Integer)
	
	Private _HortiPlantPartOther As String
	
	Private _RALTEVIAPlantGrowthStageID As System.Nullable(Of Integer)
	
	Private _GrowthStageOther As String
	
	Private _RALTEVIAPlantGrowthComparativeID As System.Nullable(Of Integer)
	
	Private _RALTEVIAPlantSoilTypeID As System.Nullable(Of Integer)
	
	''' <summary>
	''' Not nullable, unlike most columns here, so a new row starts with False rather than no value.
	''' </summary>
	Private _GravelPresent As Boolean
	
	''' <summary>
	''' Not nullable: a new instance holds Date's default value (year 1), which a SQL DateTime
	''' column cannot store, so both date columns need setting before the row is inserted.
	''' </summary>
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	''' <summary>
	''' Filled in by the database as a rowversion; callers read it rather than set it.
	''' </summary>
	Private _UpdateVer As System.Data.Linq.Binary
	
	''' <summary>
	''' Holds the related LabTest once it is loaded or assigned; LabTestID's setter checks its
	''' HasLoadedOrAssignedValue.
	''' </summary>
	Private _LabTest As EntityRef(Of LabTest)
	
	Public Sub New()
		MyBase.New
		' Starts empty, so LabTest returns Nothing until the reference is loaded or assigned.
		Me._LabTest = New EntityRef(Of LabTest)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestID", DbType:="Int NOT NULL", IsPrimaryKey:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LabTestID() As Integer
		Get
			Return Me._LabTestID
		End Get
		Set
			' Plain equality for non-nullable values; an equal value raises no events and marks
			' nothing as changed.
			If ((Me._LabTestID = value)  _
						= false) Then
				' Once the reference is loaded or assigned, the key may not be changed on its own,
				' as it would then disagree with the LabTest object; assign the LabTest property
				' instead, which updates the key itself.
				If Me._LabTest.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				' Changing must be raised before the field is written and Changed after it, so
				' listeners see the old value first.
				Me.SendPropertyChanging
				Me._LabTestID = value
				Me.SendPropertyChanged("LabTestID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PlantWeight", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PlantWeight() As System.Nullable(Of Double)
		Get
			Return Me._PlantWeight
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal, but Nothing and 0 as different,
			' so setting 0.0 over Nothing still raises both events.
			If (Me._PlantWeight.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PlantWeight = value
				Me.SendPropertyChanged("PlantWeight")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PlantCount", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PlantCount() As System.Nullable(Of Integer)
		Get
			Return Me._PlantCount
		End Get
		Set
			If (Me._PlantCount.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._PlantCount = value
				Me.SendPropertyChanged("PlantCount")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PlantingDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmergenceDate", DbType:="DateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property EmergenceDate() As System.Nullable(Of Date)
		Get
			Return Me._EmergenceDate
		End Get
		Set
			If (Me._EmergenceDate.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EmergenceDate = value
				Me.SendPropertyChanged("EmergenceDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmergenceDay", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property EmergenceDay() As System.Nullable(Of Integer)
		Get
			Return Me._EmergenceDay
		End Get
		Set
			If (Me._EmergenceDay.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EmergenceDay = value
				Me.SendPropertyChanged("EmergenceDay")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmergenceDaySince", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property EmergenceDaySince() As System.Nullable(Of Integer)
		Get
			Return Me._EmergenceDaySince
		End Get
		Set
			If (Me._EmergenceDaySince.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._EmergenceDaySince = value
				Me.SendPropertyChanged("EmergenceDaySince")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALTEVIABacrePlantPartID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property RALTEVIABacrePlantPartID() As System.Nullable(Of Integer)
		Get
			Return Me._RALTEVIABacrePlantPartID
		End Get
		Set
			If (Me._RALTEVIABacrePlantPartID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALTEVIABacrePlantPartID = value
				Me.SendPropertyChanged("RALTEVIABacrePlantPartID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BacrePlantPartOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property BacrePlantPartOther() As String
		Get
			Return Me._BacrePlantPartOther
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side; Nothing and an empty string
			' count as different. The 50-character column limit is not checked here.
			If (String.Equals(Me._BacrePlantPartOther, value) = false) Then
				Me.SendPropertyChanging
				Me._BacrePlantPartOther = value
				Me.SendPropertyChanged("BacrePlantPartOther")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALTEVIAHortiPlantPartID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property RALTEVIAHortiPlantPartID() As System.Nullable(Of Integer)
		Get
			Return Me._RALTEVIAHortiPlantPartID
		End Get
		Set
			If (Me._RALTEVIAHortiPlantPartID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALTEVIAHortiPlantPartID = value
				Me.SendPropertyChanged("RALTEVIAHortiPlantPartID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HortiPlantPartOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property HortiPlantPartOther() As String
		Get
			Return Me._HortiPlantPartOther
		End Get
		Set
			If (String.Equals(Me._HortiPlantPartOther, value) = false) Then
				Me.SendPropertyChanging
				Me._HortiPlantPartOther = value
				Me.SendPropertyChanged("HortiPlantPartOther")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALTEVIAPlantGrowthStageID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property RALTEVIAPlantGrowthStageID() As System.Nullable(Of Integer)
		Get
			Return Me._RALTEVIAPlantGrowthStageID
		End Get
		Set
			If (Me._RALTEVIAPlantGrowthStageID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALTEVIAPlantGrowthStageID = value
				Me.SendPropertyChanged("RALTEVIAPlantGrowthStageID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GrowthStageOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALTEVIAPlantGrowthComparativeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property RALTEVIAPlantGrowthComparativeID() As System.Nullable(Of Integer)
		Get
			Return Me._RALTEVIAPlantGrowthComparativeID
		End Get
		Set
			If (Me._RALTEVIAPlantGrowthComparativeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALTEVIAPlantGrowthComparativeID = value
				Me.SendPropertyChanged("RALTEVIAPlantGrowthComparativeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALTEVIAPlantSoilTypeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property RALTEVIAPlantSoilTypeID() As System.Nullable(Of Integer)
		Get
			Return Me._RALTEVIAPlantSoilTypeID
		End Get
		Set
			If (Me._RALTEVIAPlantSoilTypeID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._RALTEVIAPlantSoilTypeID = value
				Me.SendPropertyChanged("RALTEVIAPlantSoilTypeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GravelPresent", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property GravelPresent() As Boolean
		Get
			Return Me._GravelPresent
		End Get
		Set
			' Booleans compare directly; only a real flip raises events.
			If ((Me._GravelPresent = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._GravelPresent = value
				Me.SendPropertyChanged("GravelPresent")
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
	
	''' <summary>
	''' The database generates this value, so it is not sent on insert. AutoSync Always reads it
	''' back after each insert and update. As the version column it is compared on update in place
	''' of the other columns, which are all marked UpdateCheck.Never.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UpdateVer() As System.Data.Linq.Binary
		Get
			Return Me._UpdateVer
		End Get
		Set
			' Object.Equals copes with Nothing on either side before it defers to Binary's own
			' Equals.
			If (Object.Equals(Me._UpdateVer, value) = false) Then
				Me.SendPropertyChanging
				Me._UpdateVer = value
				Me.SendPropertyChanged("UpdateVer")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-one link from this row's LabTestID to LabTest.LabTestID; this side holds the foreign
	''' key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTest_LabTestRALTEVIAPlant", Storage:="_LabTest", ThisKey:="LabTestID", OtherKey:="LabTestID", IsForeignKey:=true)>  _
	Public Property LabTest() As LabTest
		Get
			Return Me._LabTest.Entity
		End Get
		Set
            Dim previousValue As LabTest = Me._LabTest.Entity
            ' The setter also runs when the value matches but nothing was loaded or assigned yet;
            ' for example, assigning Nothing to an untouched reference still records it as
            ' assigned.
            If ((Object.Equals(previousValue, value) = false) OrElse (Me._LabTest.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging()
                ' Detach from the old LabTest first: this side's reference is cleared before the
                ' old parent's back-reference, so anything called back from that side finds no
                ' previous value here.
                If Not (previousValue Is Nothing) Then
                    Me._LabTest.Entity = Nothing
                    previousValue.LabTestRALTEVIAPlant = Nothing
                End If
                Me._LabTest.Entity = value
                If Not (value Is Nothing) Then
                    ' Sets the back-reference on the new LabTest and writes the key field
                    ' directly. Going through the LabTestID property would throw, because the
                    ' reference now holds a value.
                    value.LabTestRALTEVIAPlant = Me
                    Me._LabTestID = value.LabTestID
                Else
                    ' Assigning Nothing to an Integer stores 0, so a detached row has key 0.
                    Me._LabTestID = Nothing
                End If
                ' Only "LabTest" is announced, even though LabTestID may have changed as well.
                Me.SendPropertyChanged("LabTest")
            End If
        End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' PropertyChangingEvent is the event's hidden backing field; the event is raised only when at
	''' least one handler is attached. Overridable, so a subclass can hook every change.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Builds fresh args for each call, carrying the name of the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
