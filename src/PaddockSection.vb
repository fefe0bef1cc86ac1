' Maps one row of the dbo.PaddockSection table to a LINQ to SQL entity that the DataContext can
' track for changes. Each column property stores into a private field and raises PropertyChanging
' before the write and PropertyChanged after it, but only when the new value differs. Scalar
' foreign-key properties refuse new values once their matching parent reference has been loaded or
' assigned. The parent reference setters keep both sides of the link in step. Child collections
' are EntitySets whose attach and detach callbacks point each child's back-reference at this
' section or clear it.
Imports System.Data.Linq.Mapping, System.ComponentModel, System.Data.Linq

<Table(Name:="dbo.PaddockSection")> _
Public Class PaddockSection
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared, allocation-free argument object with an empty property name is used for every
    ''' PropertyChanging notification, so listeners learn that something is about to change but not
    ''' which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _PaddockSectionID As Integer
    
    Private _ManagementZoneID As Integer
    
    Private _PaddockSectionName As String
    
    Private _CropID As Integer
    
    Private _CropOther As String
    
    Private _CropVariety As String
    
    Private _LatitudeGPS As String
    
    Private _LongitudeGPS As String
    
    Private _Altitude As String
    
    Private _GridReference As String
    
    Private _Area As System.Nullable(Of Double)
    
    Private _AreaPercent As System.Nullable(Of Double)
    
    Private _UniqueRefLocal As System.Guid
    
    Private _DateCreated As Date
    
    Private _DateModified As Date
    
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _SoilTextureID As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Child collections keyed on PaddockSectionID; the three EntityRef fields below hold the
    ''' parent rows this section points to.
    ''' </summary>
    Private _LabTests As EntitySet(Of LabTest)
    
    Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)
    
    Private _RecommendationEvaluations As EntitySet(Of RecommendationEvaluation)
    
    Private _ManagementZone As EntityRef(Of ManagementZone)
    
    Private _Ref_Crop As EntityRef(Of Ref_Crop)
    
    Private _Ref_SoilTexture As EntityRef(Of Ref_SoilTexture)
    
    Public Sub New()
        MyBase.New
        ' Wires each child set to its attach and detach callbacks, so adding or removing an item
        ' updates that item's back-reference to this section.
        Me._LabTests = New EntitySet(Of LabTest)(AddressOf Me.attach_LabTests, AddressOf Me.detach_LabTests)
        Me._LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
        Me._RecommendationEvaluations = New EntitySet(Of RecommendationEvaluation)(AddressOf Me.attach_RecommendationEvaluations, AddressOf Me.detach_RecommendationEvaluations)
        Me._ManagementZone = New EntityRef(Of ManagementZone)()
        Me._Ref_Crop = New EntityRef(Of Ref_Crop)()
        Me._Ref_SoilTexture = New EntityRef(Of Ref_SoilTexture)()
    End Sub
    
    ''' <summary>
    ''' Identity primary key generated by the database; AutoSync.OnInsert reads the value back after
    ''' insert, so a new, unsubmitted instance holds the Integer default 0.
    ''' </summary>
    <Column(Storage:="_PaddockSectionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PaddockSectionID() As Integer
        Get
            Return Me._PaddockSectionID
        End Get
        Set
            ' Comparing first means assigning the current value raises no notifications and does
            ' not mark the entity as modified.
            If ((Me._PaddockSectionID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PaddockSectionID = value
                Me.SendPropertyChanged("PaddockSectionID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Required foreign key to ManagementZone; it can only be set directly while the ManagementZone
    ''' reference has not been loaded or assigned.
    ''' </summary>
    <Column(Storage:="_ManagementZoneID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property ManagementZoneID() As Integer
        Get
            Return Me._ManagementZoneID
        End Get
        Set
            If ((Me._ManagementZoneID = value)  _
                        = false) Then
                ' Once the reference holds an entity, changing the raw ID would make it disagree
                ' with that entity, so the key must be changed through the ManagementZone property
                ' instead.
                If Me._ManagementZone.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ManagementZoneID = value
                Me.SendPropertyChanged("ManagementZoneID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull false mirrors the NOT NULL column, and the VarChar(100) length is enforced only by
    ''' the database.
    ''' </summary>
    <Column(Storage:="_PaddockSectionName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PaddockSectionName() As String
        Get
            Return Me._PaddockSectionName
        End Get
        Set
            ' The shared String.Equals accepts Nothing on either side, so clearing or first
            ' setting the name compares without throwing.
            If (String.Equals(Me._PaddockSectionName, value) = false) Then
                Me.SendPropertyChanging
                Me._PaddockSectionName = value
                Me.SendPropertyChanged("PaddockSectionName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same rule as ManagementZoneID: once Ref_Crop is loaded or assigned, change the crop through
    ''' that property.
    ''' </summary>
    <Column(Storage:="_CropID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property CropID() As Integer
        Get
            Return Me._CropID
        End Get
        Set
            If ((Me._CropID = value)  _
                        = false) Then
                If Me._Ref_Crop.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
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
    ''' Coordinates, altitude and grid reference are stored as free text up to 20 characters, and no
    ''' parsing or validation happens here.
    ''' </summary>
    <Column(Storage:="_LatitudeGPS", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property LatitudeGPS() As String
        Get
            Return Me._LatitudeGPS
        End Get
        Set
            If (String.Equals(Me._LatitudeGPS, value) = false) Then
                Me.SendPropertyChanging
                Me._LatitudeGPS = value
                Me.SendPropertyChanged("LatitudeGPS")
            End If
        End Set
    End Property
    
    <Column(Storage:="_LongitudeGPS", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property LongitudeGPS() As String
        Get
            Return Me._LongitudeGPS
        End Get
        Set
            If (String.Equals(Me._LongitudeGPS, value) = false) Then
                Me.SendPropertyChanging
                Me._LongitudeGPS = value
                Me.SendPropertyChanged("LongitudeGPS")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Altitude", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Altitude() As String
        Get
            Return Me._Altitude
        End Get
        Set
            If (String.Equals(Me._Altitude, value) = false) Then
                Me.SendPropertyChanging
                Me._Altitude = value
                Me.SendPropertyChanged("Altitude")
            End If
        End Set
    End Property
    
    <Column(Storage:="_GridReference", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GridReference() As String
        Get
            Return Me._GridReference
        End Get
        Set
            If (String.Equals(Me._GridReference, value) = false) Then
                Me.SendPropertyChanging
                Me._GridReference = value
                Me.SendPropertyChanged("GridReference")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Area", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Area() As System.Nullable(Of Double)
        Get
            Return Me._Area
        End Get
        Set
            ' Nullable Equals treats two empty values as equal and an empty value against 2.5 as
            ' unequal, so both clearing and setting the area are detected.
            If (Me._Area.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Area = value
                Me.SendPropertyChanged("Area")
            End If
        End Set
    End Property
    
    <Column(Storage:="_AreaPercent", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property AreaPercent() As System.Nullable(Of Double)
        Get
            Return Me._AreaPercent
        End Get
        Set
            If (Me._AreaPercent.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._AreaPercent = value
                Me.SendPropertyChanged("AreaPercent")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Required GUID column; this class never generates it, so callers must assign it before
    ''' insert.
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
    ''' Neither timestamp is assigned anywhere in this class, so callers are responsible for setting
    ''' both.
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
    ''' Row-version column: IsVersion makes it the concurrency token on update and delete, and
    ''' AutoSync.Always refreshes it from the database after each insert and update.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Object.Equals handles Nothing on either side and otherwise defers to the Binary
            ' value's own equality.
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Optional foreign key, since the column allows NULL; it is guarded by Ref_SoilTexture in the
    ''' same way as the other keys.
    ''' </summary>
    <Column(Storage:="_SoilTextureID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property SoilTextureID() As System.Nullable(Of Integer)
        Get
            Return Me._SoilTextureID
        End Get
        Set
            ' Uses Nullable equality, so changing between no value and a value counts as a change.
            If (Me._SoilTextureID.Equals(value) = false) Then
                If Me._Ref_SoilTexture.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._SoilTextureID = value
                Me.SendPropertyChanged("SoilTextureID")
            End If
        End Set
    End Property
    
    <Association(Name:="PaddockSection_LabTest", Storage:="_LabTests", ThisKey:="PaddockSectionID", OtherKey:="PaddockSectionID")>  _
    Public Property LabTests() As EntitySet(Of LabTest)
        Get
            Return Me._LabTests
        End Get
        Set
            ' Assign replaces the contents of the existing set rather than swapping the instance,
            ' so the attach and detach callbacks from the constructor still run for the items
            ' involved.
            Me._LabTests.Assign(value)
        End Set
    End Property
    
    <Association(Name:="PaddockSection_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="PaddockSectionID", OtherKey:="PaddockSectionID")>  _
    Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
        Get
            Return Me._LabTestPreloggeds
        End Get
        Set
            Me._LabTestPreloggeds.Assign(value)
        End Set
    End Property
    
    <Association(Name:="PaddockSection_RecommendationEvaluation", Storage:="_RecommendationEvaluations", ThisKey:="PaddockSectionID", OtherKey:="PaddockSectionID")>  _
    Public Property RecommendationEvaluations() As EntitySet(Of RecommendationEvaluation)
        Get
            Return Me._RecommendationEvaluations
        End Get
        Set
            Me._RecommendationEvaluations.Assign(value)
        End Set
    End Property
    
    <Association(Name:="ManagementZone_PaddockSection", Storage:="_ManagementZone", ThisKey:="ManagementZoneID", OtherKey:="ManagementZoneID", IsForeignKey:=true)>  _
    Public Property ManagementZone() As ManagementZone
        Get
            Return Me._ManagementZone.Entity
        End Get
        Set
            ' The setter also runs when the value is unchanged but the reference was never loaded
            ' or assigned, so the first assignment, even of Nothing, marks the reference as
            ' assigned.
            Dim previousValue As ManagementZone = Me._ManagementZone.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._ManagementZone.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' The reference is cleared before leaving the old parent's collection. If that
                ' removal leads back into this setter with Nothing, the values already match and
                ' the guard above stops the repeat.
                If (Not (previousValue) Is Nothing) Then
                    Me._ManagementZone.Entity = Nothing
                    previousValue.PaddockSections.Remove(Me)
                End If
                Me._ManagementZone.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Example: moving from a zone with ID 5 to one with ID 7 removes this section
                    ' from the first zone's PaddockSections, adds it to the second's, and sets the
                    ' key to 7. The field is written directly because the ManagementZoneID setter
                    ' would now throw.
                    value.PaddockSections.Add(Me)
                    Me._ManagementZoneID = value.ManagementZoneID
                Else
                    ' Clearing the zone resets the non-nullable key to 0.
                    Me._ManagementZoneID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("ManagementZone")
            End If
        End Set
    End Property
    
    <Association(Name:="Ref_Crop_PaddockSection", Storage:="_Ref_Crop", ThisKey:="CropID", OtherKey:="CropID", IsForeignKey:=true)>  _
    Public Property Ref_Crop() As Ref_Crop
        Get
            Return Me._Ref_Crop.Entity
        End Get
        Set
            ' Same steps as ManagementZone: clear the old link, attach the new one, then copy its
            ' CropID into the key field.
            Dim previousValue As Ref_Crop = Me._Ref_Crop.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Ref_Crop.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Crop.Entity = Nothing
                    previousValue.PaddockSections.Remove(Me)
                End If
                Me._Ref_Crop.Entity = value
                If (Not (value) Is Nothing) Then
                    value.PaddockSections.Add(Me)
                    Me._CropID = value.CropID
                Else
                    ' With no crop, the Integer key falls back to 0.
                    Me._CropID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Ref_Crop")
            End If
        End Set
    End Property
    
    <Association(Name:="Ref_SoilTexture_PaddockSection", Storage:="_Ref_SoilTexture", ThisKey:="SoilTextureID", OtherKey:="SoilTextureID", IsForeignKey:=true)>  _
    Public Property Ref_SoilTexture() As Ref_SoilTexture
        Get
            Return Me._Ref_SoilTexture.Entity
        End Get
        Set
            ' Same pattern for the optional soil texture parent.
            Dim previousValue As Ref_SoilTexture = Me._Ref_SoilTexture.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Ref_SoilTexture.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_SoilTexture.Entity = Nothing
                    previousValue.PaddockSections.Remove(Me)
                End If
                Me._Ref_SoilTexture.Entity = value
                If (Not (value) Is Nothing) Then
                    value.PaddockSections.Add(Me)
                    Me._SoilTextureID = value.SoilTextureID
                Else
                    ' Unlike the other two keys, this one becomes an empty Nullable rather than 0
                    ' when the parent is cleared.
                    Me._SoilTextureID = CType(Nothing,Integer?)
                End If
                Me.SendPropertyChanged("Ref_SoilTexture")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Called by every setter before its field changes, so the change tracker can capture the
    ''' entity's prior state.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the delegate field Visual Basic creates for the event, and
        ' testing it skips raising when no handler is attached.
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            ' Unlike the changing notification, this one names the property that changed.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' Runs when a LabTest is added to LabTests. Raising PropertyChanging on this section first
    ''' records it as affected, then the child's PaddockSection property is pointed here.
    ''' </summary>
    Private Sub attach_LabTests(ByVal entity As LabTest)
        Me.SendPropertyChanging
        entity.PaddockSection = Me
    End Sub
    
    ''' <summary>
    ''' Runs when a LabTest leaves the set and clears the child's link back to this section.
    ''' </summary>
    Private Sub detach_LabTests(ByVal entity As LabTest)
        Me.SendPropertyChanging
        entity.PaddockSection = Nothing
    End Sub
    
    ''' <summary>
    ''' Same attach step for pre-logged lab tests.
    ''' </summary>
    Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
        Me.SendPropertyChanging
        entity.PaddockSection = Me
    End Sub
    
    ''' <summary>
    ''' Clears the pre-logged test's back-reference on removal.
    ''' </summary>
    Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
        Me.SendPropertyChanging
        entity.PaddockSection = Nothing
    End Sub
    
    ''' <summary>
    ''' Same attach step for recommendation evaluations.
    ''' </summary>
    Private Sub attach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
        Me.SendPropertyChanging
        entity.PaddockSection = Me
    End Sub
    
    ''' <summary>
    ''' Clears the evaluation's back-reference when it is removed from this section's set.
    ''' </summary>
    Private Sub detach_RecommendationEvaluations(ByVal entity As RecommendationEvaluation)
        Me.SendPropertyChanging
        entity.PaddockSection = Nothing
    End Sub
End Class
