' Maps three reference tables to LINQ to SQL entity classes, each exposing its columns as
' properties and its child rows as EntitySet collections. Every column setter follows one order:
' compare with the stored field, raise PropertyChanging, store the value, then raise
' PropertyChanged with the property's name. That order lets a DataContext watching these events
' snapshot original values before anything is overwritten. Each constructor builds the child
' collections with attach and detach callbacks that set or clear the child's back-reference
' whenever an item enters or leaves the set. The classes share no state; each keeps its own events
' and its own shared empty changing arguments.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

''' <summary>
''' Rows of dbo.Ref_SoilColour materialize as instances of this class, and only members carrying a
''' Column or Association attribute are read from or written to the database.
''' </summary>
<Table(Name:="dbo.Ref_SoilColour")> _
Public Class Ref_SoilColour
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Public Sub New()
        MyBase.New()
        ' The set is created once per instance and never replaced afterwards (the property setter
        ' only reassigns its contents), so the attach and detach callbacks wired here stay in
        ' force for the object's whole life.
        Me._AnalyteSoilColourImports = New EntitySet(Of AnalyteSoilColourImport)(AddressOf Me.attach_AnalyteSoilColourImports, AddressOf Me.detach_AnalyteSoilColourImports)
    End Sub

#Region "Primitive Properties"

    ''' <summary>
    ''' Storage names the private field, so LINQ to SQL fills _SoilColourID directly when loading a
    ''' row, bypassing the setter and raising no change events during materialization.
    ''' </summary>
    <Column(Storage:="_SoilColourID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property SoilColourID() As Integer
        Get
            Return Me._SoilColourID
        End Get
        Set(ByVal value As Integer)
            ' A same-value assignment is a no-op: setting SoilColourID to 4 when it already holds
            ' 4 raises neither event, so the entity is not marked as modified.
            If ((Me._SoilColourID = value) _
                        = False) Then
                ' PropertyChanging must fire before the field changes; a tracker that copies
                ' original values on this event would otherwise record the new value as the
                ' original and miss the update.
                Me.SendPropertyChanging()
                Me._SoilColourID = value
                Me.SendPropertyChanged("SoilColourID")
            End If
        End Set
    End Property
    Private _SoilColourID As Integer

    <Column(Storage:="_Description", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals tolerates Nothing on either side and compares ordinally, so
            ' changing "clay" to "Clay" counts as a change and raises both events.
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property
    Private _Description As String

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")> _
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property
    Private _Active As Boolean

    ''' <summary>
    ''' UpdateCheck.Never keeps this column out of the optimistic concurrency comparison on update
    ''' and delete; the mapping does not mark it IsVersion, so the value is read and written like an
    ''' ordinary column.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Shared Object.Equals handles Nothing on either side before deferring to Binary's own
            ' Equals, so assigning a new Binary holding the same bytes does not raise change
            ' events.
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    Private _UpdateVer As System.Data.Linq.Binary
#End Region

#Region "Child Properties"

    ''' <summary>
    ''' Children are the AnalyteSoilColourImport rows whose SoilColourID equals this object's
    ''' SoilColourID; the set is loaded on first access through the DataContext that produced this
    ''' object.
    ''' </summary>
    <Association(Name:="Ref_SoilColour_AnalyteSoilColourImport", Storage:="_AnalyteSoilColourImports", ThisKey:="SoilColourID", OtherKey:="SoilColourID")> _
    Public Property AnalyteSoilColourImports() As EntitySet(Of AnalyteSoilColourImport)
        Get
            Return Me._AnalyteSoilColourImports
        End Get
        Set(ByVal value As EntitySet(Of AnalyteSoilColourImport))
            ' Assign copies the incoming items into the existing set instead of swapping the
            ' field, so the callbacks from the constructor run for every removed and every added
            ' child.
            Me._AnalyteSoilColourImports.Assign(value)
        End Set
    End Property
    Private _AnalyteSoilColourImports As EntitySet(Of AnalyteSoilColourImport)
#End Region

#Region "Notify Property Changed"
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared instance serves every object of this class because the changing event carries no
    ''' property name here, saving an allocation on each setter call.
    ''' </summary>
    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Notify Property Changing"
    ''' <summary>
    ''' Overridable so a subclass can hook the before-change notification; every setter and both
    ''' association callbacks route through here.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A fresh argument object is built per call because, unlike the changing event, this one names
    ''' the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region

#Region "AssociationsAccessors"
    ''' <summary>
    ''' Called by the EntitySet when an item is added; raising PropertyChanging first lets the
    ''' tracker register this parent before the child's Ref_SoilColour back-reference is pointed at
    ''' it.
    ''' </summary>
    Private Sub attach_AnalyteSoilColourImports(ByVal entity As AnalyteSoilColourImport)
        Me.SendPropertyChanging()
        entity.Ref_SoilColour = Me
    End Sub

    ''' <summary>
    ''' Called by the EntitySet when an item is removed; clearing the child's back-reference keeps
    ''' both sides of the relationship in agreement after removal.
    ''' </summary>
    Private Sub detach_AnalyteSoilColourImports(ByVal entity As AnalyteSoilColourImport)
        Me.SendPropertyChanging()
        entity.Ref_SoilColour = Nothing
    End Sub
#End Region

End Class

''' <summary>
''' Same pattern as Ref_SoilColour, with three numeric columns and three child collections all keyed
''' on SoilTextureID.
''' </summary>
<Table(Name:="dbo.Ref_SoilTexture")> _
Public Class Ref_SoilTexture
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Public Sub New()
        MyBase.New()
        ' Each of the three sets gets its own attach and detach pair, so adding a PaddockSection
        ' never touches the other two collections' callbacks.
        Me._PaddockSections = New EntitySet(Of PaddockSection)(AddressOf Me.attach_PaddockSections, AddressOf Me.detach_PaddockSections)
        Me._RecommendationSoilMates = New EntitySet(Of RecommendationSoilMate)(AddressOf Me.attach_RecommendationSoilMates, AddressOf Me.detach_RecommendationSoilMates)
        Me._AnalyteSoilTextureImports = New EntitySet(Of AnalyteSoilTextureImport)(AddressOf Me.attach_AnalyteSoilTextureImports, AddressOf Me.detach_AnalyteSoilTextureImports)
    End Sub

#Region "Primitive Properties"

    <Column(Storage:="_SoilTextureID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property SoilTextureID() As Integer
        Get
            Return Me._SoilTextureID
        End Get
        Set(ByVal value As Integer)
            If ((Me._SoilTextureID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._SoilTextureID = value
                Me.SendPropertyChanged("SoilTextureID")
            End If
        End Set
    End Property
    Private _SoilTextureID As Integer

    <Column(Storage:="_Description", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property
    Private _Description As String

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")> _
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property
    Private _Active As Boolean

    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    Private _UpdateVer As System.Data.Linq.Binary

    ''' <summary>
    ''' The column keeps two decimal places; the setter applies no rounding or range check, so any
    ''' Decimal is stored in memory until the row is submitted.
    ''' </summary>
    <Column(Storage:="_ClayPercent", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property ClayPercent() As Decimal
        Get
            Return Me._ClayPercent
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality compares numeric value, so 12.5 and 12.50 are equal here and
            ' assigning one over the other raises no events.
            If ((Me._ClayPercent = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ClayPercent = value
                Me.SendPropertyChanged("ClayPercent")
            End If
        End Set
    End Property
    Private _ClayPercent As Decimal

    <Column(Storage:="_ADMCPercent", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property ADMCPercent() As Decimal
        Get
            Return Me._ADMCPercent
        End Get
        Set(ByVal value As Decimal)
            If ((Me._ADMCPercent = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ADMCPercent = value
                Me.SendPropertyChanged("ADMCPercent")
            End If
        End Set
    End Property
    Private _ADMCPercent As Decimal

    <Column(Storage:="_ECseConvFactor", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property ECseConvFactor() As Decimal
        Get
            Return Me._ECseConvFactor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._ECseConvFactor = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ECseConvFactor = value
                Me.SendPropertyChanged("ECseConvFactor")
            End If
        End Set
    End Property
    Private _ECseConvFactor As Decimal
#End Region

#Region "Child Properties"

    ''' <summary>
    ''' PaddockSection rows whose SoilTextureID matches this row's SoilTextureID; a texture with no
    ''' sections yields an empty set, not Nothing.
    ''' </summary>
    <Association(Name:="Ref_SoilTexture_PaddockSection", Storage:="_PaddockSections", ThisKey:="SoilTextureID", OtherKey:="SoilTextureID")> _
    Public Property PaddockSections() As EntitySet(Of PaddockSection)
        Get
            Return Me._PaddockSections
        End Get
        Set(ByVal value As EntitySet(Of PaddockSection))
            Me._PaddockSections.Assign(value)
        End Set
    End Property
    Private _PaddockSections As EntitySet(Of PaddockSection)

    <Association(Name:="Ref_SoilTexture_RecommendationSoilMate", Storage:="_RecommendationSoilMates", ThisKey:="SoilTextureID", OtherKey:="SoilTextureID")> _
    Public Property RecommendationSoilMates() As EntitySet(Of RecommendationSoilMate)
        Get
            Return Me._RecommendationSoilMates
        End Get
        Set(ByVal value As EntitySet(Of RecommendationSoilMate))
            Me._RecommendationSoilMates.Assign(value)
        End Set
    End Property
    Private _RecommendationSoilMates As EntitySet(Of RecommendationSoilMate)

    <Association(Name:="Ref_SoilTexture_AnalyteSoilTextureImport", Storage:="_AnalyteSoilTextureImports", ThisKey:="SoilTextureID", OtherKey:="SoilTextureID")> _
    Public Property AnalyteSoilTextureImports() As EntitySet(Of AnalyteSoilTextureImport)
        Get
            Return Me._AnalyteSoilTextureImports
        End Get
        Set(ByVal value As EntitySet(Of AnalyteSoilTextureImport))
            Me._AnalyteSoilTextureImports.Assign(value)
        End Set
    End Property
    Private _AnalyteSoilTextureImports As EntitySet(Of AnalyteSoilTextureImport)
#End Region

#Region "Notify Property Changed"
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Notify Property Changing"
    ''' <summary>
    ''' Same before-change notification as in Ref_SoilColour, shared by the seven setters and all
    ''' six association callbacks of this class.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region

#Region "AssociationsAccessors"
    ''' <summary>
    ''' Adding a PaddockSection to PaddockSections points that section's Ref_SoilTexture at this
    ''' object.
    ''' </summary>
    Private Sub attach_PaddockSections(ByVal entity As PaddockSection)
        Me.SendPropertyChanging()
        entity.Ref_SoilTexture = Me
    End Sub

    ''' <summary>
    ''' Removing a PaddockSection from the set clears its Ref_SoilTexture to Nothing.
    ''' </summary>
    Private Sub detach_PaddockSections(ByVal entity As PaddockSection)
        Me.SendPropertyChanging()
        entity.Ref_SoilTexture = Nothing
    End Sub
    ''' <summary>
    ''' Same attach behaviour for RecommendationSoilMates, whose children also carry a
    ''' Ref_SoilTexture back-reference.
    ''' </summary>
    Private Sub attach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
        Me.SendPropertyChanging()
        entity.Ref_SoilTexture = Me
    End Sub

    Private Sub detach_RecommendationSoilMates(ByVal entity As RecommendationSoilMate)
        Me.SendPropertyChanging()
        entity.Ref_SoilTexture = Nothing
    End Sub

    ''' <summary>
    ''' Attach callback for the third collection; each child type has its own Ref_SoilTexture
    ''' property, which is why three separate pairs exist instead of one generic one.
    ''' </summary>
    Private Sub attach_AnalyteSoilTextureImports(ByVal entity As AnalyteSoilTextureImport)
        Me.SendPropertyChanging()
        entity.Ref_SoilTexture = Me
    End Sub

    Private Sub detach_AnalyteSoilTextureImports(ByVal entity As AnalyteSoilTextureImport)
        Me.SendPropertyChanging()
        entity.Ref_SoilTexture = Nothing
    End Sub
#End Region

End Class

''' <summary>
''' Maps dbo.Ref_LabCalc with the same property, event and association scheme as the two classes
''' above, and one child collection of Ref_LabCalcAnalyte rows.
''' </summary>
<Table(Name:="dbo.Ref_LabCalc")> _
Public Class Ref_LabCalc
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Public Sub New()
        MyBase.New()
        ' Built in the constructor so Ref_LabCalcAnalytes is never Nothing, even on an object
        ' created in code rather than loaded from the table.
        Me._Ref_LabCalcAnalytes = New EntitySet(Of Ref_LabCalcAnalyte)(AddressOf Me.attach_Ref_LabCalcAnalytes, AddressOf Me.detach_Ref_LabCalcAnalytes)
    End Sub

#Region "Primitive Properties"

    <Column(Storage:="_LabCalcID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property LabCalcID() As Integer
        Get
            Return Me._LabCalcID
        End Get
        Set(ByVal value As Integer)
            If ((Me._LabCalcID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._LabCalcID = value
                Me.SendPropertyChanged("LabCalcID")
            End If
        End Set
    End Property
    Private _LabCalcID As Integer

    ''' <summary>
    ''' Brackets let the keyword Enum serve as a property name, and Name:="Enum" ties it to the
    ''' column of that name; the string passed to SendPropertyChanged is "Enum" without brackets.
    ''' </summary>
    <Column(Name:="Enum", Storage:="_Enum", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property [Enum]() As String
        Get
            Return Me._Enum
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Enum, value) = False) Then
                Me.SendPropertyChanging()
                Me._Enum = value
                Me.SendPropertyChanged("Enum")
            End If
        End Set
    End Property
    Private _Enum As String

    <Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property
    Private _Description As String

    ''' <summary>
    ''' Stored as a plain Int with no range check in the setter, so zero and negative values are
    ''' accepted and passed through unchanged.
    ''' </summary>
    <Column(Storage:="_DecimalPlaces", DbType:="Int NOT NULL")> _
    Public Property DecimalPlaces() As Integer
        Get
            Return Me._DecimalPlaces
        End Get
        Set(ByVal value As Integer)
            If ((Me._DecimalPlaces = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DecimalPlaces = value
                Me.SendPropertyChanged("DecimalPlaces")
            End If
        End Set
    End Property
    Private _DecimalPlaces As Integer

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")> _
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property
    Private _Active As Boolean

    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    Private _UpdateVer As System.Data.Linq.Binary
#End Region

#Region "Child Properties"

    ''' <summary>
    ''' Ref_LabCalcAnalyte rows whose LabCalcID equals this object's LabCalcID.
    ''' </summary>
    <Association(Name:="Ref_LabCalc_Ref_LabCalcAnalyte", Storage:="_Ref_LabCalcAnalytes", ThisKey:="LabCalcID", OtherKey:="LabCalcID")> _
    Public Property Ref_LabCalcAnalytes() As EntitySet(Of Ref_LabCalcAnalyte)
        Get
            Return Me._Ref_LabCalcAnalytes
        End Get
        Set(ByVal value As EntitySet(Of Ref_LabCalcAnalyte))
            Me._Ref_LabCalcAnalytes.Assign(value)
        End Set
    End Property
    Private _Ref_LabCalcAnalytes As EntitySet(Of Ref_LabCalcAnalyte)
#End Region

#Region "Notify Property Changed"
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Notify Property Changing"
    Protected Overridable Sub SendPropertyChanging()
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region

#Region "AssociationsAccessors"
    ''' <summary>
    ''' Attach callback for Ref_LabCalcAnalytes: notifies before the change, then sets the child's
    ''' Ref_LabCalc to this object.
    ''' </summary>
    Private Sub attach_Ref_LabCalcAnalytes(ByVal entity As Ref_LabCalcAnalyte)
        Me.SendPropertyChanging()
        entity.Ref_LabCalc = Me
    End Sub

    ''' <summary>
    ''' Detach callback: notifies, then clears the child's Ref_LabCalc so it no longer refers to
    ''' this calculation.
    ''' </summary>
    Private Sub detach_Ref_LabCalcAnalytes(ByVal entity As Ref_LabCalcAnalyte)
        Me.SendPropertyChanging()
        entity.Ref_LabCalc = Nothing
    End Sub
#End Region

End Class
