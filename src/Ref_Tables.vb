' Maps three reference tables to LINQ to SQL entity classes whose rows a DataContext can read,
' track and write back. Every column setter compares the new value with the stored field, raises
' PropertyChanging, writes the field and then raises PropertyChanged, so the change tracker sees
' only real edits. Sulphur rows point at a parent index row through an EntityRef and keep the
' integer key in step with that object. Dry mass rows own an EntitySet of legume credits whose
' attach and detach callbacks set each credit's back-reference to this row.
Option Explicit On
Option Strict On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

'--- Ref_Sugar_Potassium_AppRate
<Table(Name:="dbo.Ref_Sugar_Potassium_AppRate")> _
Public Class Ref_Sugar_Potassium_AppRate
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A single shared instance serves every PropertyChanging raised by any row of this class.
    ''' Because its property name is empty, listeners learn only that something is about to change,
    ''' not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' LINQ to SQL reads and writes these fields directly through the Storage names in the Column
    ''' attributes, so loading a row from the database skips the setters and raises no events.
    ''' </summary>
    Private _K_AppRate_ID As Integer
    Private _DistrictID As Integer
    Private _CropClassID As Integer
    ''' <summary>
    ''' Nothing in this class checks that a From value stays at or below its matching To value.
    ''' </summary>
    Private _NitricK_From As Decimal
    Private _Nitrick_To As Decimal
    Private _ExchK_From As Decimal
    Private _ExchK_To As Decimal
    Private _SoilTypeID As Integer
    Private _Base_Rate As Decimal
    Private _LastUpdatedDate As DateTime

    ' ---- Instantiate a NEW instance
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The key is an identity column filled by the database, and AutoSync.OnInsert copies the
    ''' generated value back into _K_AppRate_ID after the insert is submitted.
    ''' </summary>
    <Column(Storage:="_K_AppRate_ID", DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)> _
    Public Property Sugar_Potassium_AppRateID() As Integer
        Get
            Return _K_AppRate_ID
        End Get
        Set(ByVal value As Integer)
            ' The equality check means that assigning the current value raises no events, so the
            ' tracker does not treat the row as modified.
            If ((_K_AppRate_ID = value) = False) Then
                ' The Changing event fires before the field is written so that a listener such as
                ' the change tracker can still see the old value.
                Me.SendPropertyChanging()
                Me._K_AppRate_ID = value
                Me.SendPropertyChanged("Sugar_Potassium_AppRateID")
            End If
        End Set
    End Property

    <Column(Storage:="_DistrictID", DbType:="Int NOT NULL")> _
    Public Property SugarDistrictID() As Integer
        Get
            Return _DistrictID
        End Get
        Set(ByVal value As Integer)
            If ((_DistrictID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DistrictID = value
                Me.SendPropertyChanged("SugarDistrictID")
            End If
        End Set
    End Property

    <Column(Storage:="_CropClassID", DbType:="Int NOT NULL")> _
    Public Property Sugar_CropClassID() As Integer
        Get
            Return _CropClassID
        End Get
        Set(ByVal value As Integer)
            If ((_CropClassID = value) = False) Then
                Me.SendPropertyChanging()
                Me._CropClassID = value
                Me.SendPropertyChanged("Sugar_CropClassID")
            End If
        End Set
    End Property

    <Column(Storage:="_NitricK_From", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property NitricK_From() As Decimal
        Get
            Return _NitricK_From
        End Get
        Set(ByVal value As Decimal)
            ' Comparison operators group left to right, so this reads as (field = value) = False.
            ' Decimal equality ignores scale, so setting 1.50 when 1.5 is stored counts as no
            ' change and raises nothing.
            If (_NitricK_From = value = False) Then
                Me.SendPropertyChanging()
                Me._NitricK_From = value
                Me.SendPropertyChanged("NitricK_From")
            End If
        End Set
    End Property

    <Column(Storage:="_Nitrick_To", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property Nitrick_To() As Decimal
        Get
            Return _Nitrick_To
        End Get
        Set(ByVal value As Decimal)
            If (_Nitrick_To = value = False) Then
                Me.SendPropertyChanging()
                Me._Nitrick_To = value
                Me.SendPropertyChanged("Nitrick_To")
            End If
        End Set
    End Property

    <Column(Storage:="_ExchK_From", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property ExchK_From() As Decimal
        Get
            Return _ExchK_From
        End Get
        Set(ByVal value As Decimal)
            If (_ExchK_From = value = False) Then
                Me.SendPropertyChanging()
                Me._ExchK_From = value
                Me.SendPropertyChanged("ExchK_From")
            End If
        End Set
    End Property

    <Column(Storage:="_ExchK_To", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property ExchK_To() As Decimal
        Get
            Return _ExchK_To
        End Get
        Set(ByVal value As Decimal)
            If (_ExchK_To = value = False) Then
                Me.SendPropertyChanging()
                Me._ExchK_To = value
                Me.SendPropertyChanged("ExchK_To")
            End If
        End Set
    End Property

    <Column(Storage:="_SoilTypeID", DbType:="Int NOT NULL")> _
    Public Property SoilTypeID() As Integer
        Get
            Return _SoilTypeID
        End Get
        Set(ByVal value As Integer)
            If ((_SoilTypeID = value) = False) Then
                Me.SendPropertyChanging()
                Me._SoilTypeID = value
                Me.SendPropertyChanged("SoilTypeID")
            End If
        End Set
    End Property

    <Column(Storage:="_Base_Rate", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property Base_Rate() As Decimal
        Get
            Return _Base_Rate
        End Get
        Set(ByVal value As Decimal)
            If (_Base_Rate = value = False) Then
                Me.SendPropertyChanging()
                Me._Base_Rate = value
                Me.SendPropertyChanged("Base_Rate")
            End If
        End Set
    End Property

    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As DateTime
        Get
            Return _LastUpdatedDate
        End Get
        Set(ByVal value As DateTime)
            ' DateTime equality compares only ticks, so a value that differs from the stored one
            ' only in Kind (Local versus Utc) is treated as unchanged.
            If ((_LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden delegate field behind the event. Testing it first
        ' avoids raising to an empty handler list.
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' The check means a PropertyChangedEventArgs object is created only when at least one
        ' handler is attached.
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

'--- Ref_Sugar_Sulphur_AppRate
<Table(Name:="dbo.Ref_Sugar_Sulphur_AppRate")> _
Public Class Ref_Sugar_Sulphur_AppRate
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _S_AppRate_ID As Integer
    Private _Sulphate_From As Decimal
    Private _Sulphate_To As Decimal
    ''' <summary>
    ''' The text index and the integer key in _NMineralisationIndexID are set separately, and
    ''' changing either one does not update the other.
    ''' </summary>
    Private _N_Mineralisation_Index As String
    Private _NMineralisationIndexID As Integer
    Private _Base_Rate As Decimal
    Private _LastUpdatedDate As DateTime

    ''' <summary>
    ''' Holds the parent index row. Its key value stays in _NMineralisationIndexID, and the
    ''' reference itself can be loaded on demand or assigned through Ref_Sugar_NMineralisationIndex.
    ''' </summary>
    Private _Ref_Sugar_NMineralisationIndex As EntityRef(Of Ref_Sugar_NMineralisationIndex)

    '------ Instantiate a NEW instance -------
    Public Sub New()
        MyBase.New()
        ' EntityRef is a structure, so this yields an empty reference with no loaded or assigned
        ' value. While it stays in that state, the key setter may still change the id.
        Me._Ref_Sugar_NMineralisationIndex = CType(Nothing, EntityRef(Of Ref_Sugar_NMineralisationIndex))
    End Sub

    ''' <summary>
    ''' The same identity and AutoSync rules apply here as for the potassium key, with the generated
    ''' value copied into _S_AppRate_ID on insert.
    ''' </summary>
    <Column(Storage:="_S_AppRate_ID", DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)> _
    Public Property Sugar_Sulphur_AppRateID() As Integer
        Get
            Return _S_AppRate_ID
        End Get
        Set(ByVal value As Integer)
            If ((_S_AppRate_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._S_AppRate_ID = value
                Me.SendPropertyChanged("Sugar_Sulphur_AppRateID")
            End If
        End Set
    End Property

    <Column(Storage:="_Sulphate_From", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property Sulphate_From() As Decimal
        Get
            Return _Sulphate_From
        End Get
        Set(ByVal value As Decimal)
            If (_Sulphate_From = value = False) Then
                Me.SendPropertyChanging()
                Me._Sulphate_From = value
                Me.SendPropertyChanged("Sulphate_From")
            End If
        End Set
    End Property

    <Column(Storage:="_Sulphate_To", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property Sulphate_To() As Decimal
        Get
            Return _Sulphate_To
        End Get
        Set(ByVal value As Decimal)
            If (_Sulphate_To = value = False) Then
                Me.SendPropertyChanging()
                Me._Sulphate_To = value
                Me.SendPropertyChanged("Sulphate_To")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull False makes the mapping treat Nothing as invalid for this VarChar(5) column, but
    ''' the setter itself accepts Nothing.
    ''' </summary>
    <Column(Storage:="_N_Mineralisation_Index", DbType:="VarChar(5) NOT NULL", CanBeNull:=False)> _
    Public Property N_Mineralisation_Index() As String
        Get
            Return _N_Mineralisation_Index
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals handles Nothing on either side, so Nothing replacing
            ' Nothing counts as no change, while Nothing replacing "" counts as a change.
            If (String.Equals(_N_Mineralisation_Index, value) = False) Then
                Me.SendPropertyChanging()
                Me._N_Mineralisation_Index = value
                Me.SendPropertyChanged("N_Mineralisation_Index")
            End If
        End Set
    End Property

    <Column(Storage:="_NMineralisationIndexID", DbType:="Int NOT NULL")> _
    Public Property Sugar_NMineralisationIndexID() As Integer
        Get
            Return _NMineralisationIndexID
        End Get
        Set(ByVal value As Integer)
            If ((_NMineralisationIndexID = value) = False) Then
                ' Once the parent object has been loaded or assigned, the key may only change
                ' through the association property. Editing the id directly would leave the key
                ' and the object disagreeing, so it throws instead.
                If Me._Ref_Sugar_NMineralisationIndex.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._NMineralisationIndexID = value
                Me.SendPropertyChanged("Sugar_NMineralisationIndexID")
            End If
        End Set
    End Property

    <Column(Storage:="_Base_Rate", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property Base_Rate() As Decimal
        Get
            Return _Base_Rate
        End Get
        Set(ByVal value As Decimal)
            If (_Base_Rate = value = False) Then
                Me.SendPropertyChanging()
                Me._Base_Rate = value
                Me.SendPropertyChanged("Base_Rate")
            End If
        End Set
    End Property

    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As DateTime
        Get
            Return _LastUpdatedDate
        End Get
        Set(ByVal value As DateTime)
            If ((_LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsForeignKey marks this row as the side that stores the key. ThisKey names the key property
    ''' here, and it is matched against the member of the same name on the parent.
    ''' </summary>
    <Association(Name:="Ref_Sugar_NMineralisationIndex_Ref_Sugar_Sulphur_AppRate", Storage:="_Ref_Sugar_NMineralisationIndex", ThisKey:="Sugar_NMineralisationIndexID", OtherKey:="Sugar_NMineralisationIndexID", IsForeignKey:=True)> _
    Public Property Ref_Sugar_NMineralisationIndex() As Ref_Sugar_NMineralisationIndex
        Get
            ' With deferred loading, the first read of Entity may query the database for the
            ' parent row.
            Return Me._Ref_Sugar_NMineralisationIndex.Entity
        End Get
        Set(ByVal value As Ref_Sugar_NMineralisationIndex)
            Dim previousValue As Ref_Sugar_NMineralisationIndex = Me._Ref_Sugar_NMineralisationIndex.Entity
            ' The body also runs when the reference has never been loaded or assigned. As a
            ' result, assigning Nothing to a fresh row still records an assignment, and after that
            ' the key setter rejects changes.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Sugar_NMineralisationIndex.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not previousValue Is Nothing) Then
                    ' The reference is emptied before the old parent's collection is updated, so
                    ' that while that call runs this row already reports no parent.
                    Me._Ref_Sugar_NMineralisationIndex.Entity = Nothing
                    previousValue.Ref_Sugar_Sulphur_AppRates.Remove(Me)
                End If
                Me._Ref_Sugar_NMineralisationIndex.Entity = value
                If (Not value Is Nothing) Then
                    value.Ref_Sugar_Sulphur_AppRates.Add(Me)
                    ' The key is copied from the new parent. For a parent whose
                    ' Sugar_NMineralisationIndexID is 3, _NMineralisationIndexID becomes 3,
                    ' written straight to the field, so the key setter's check and its change
                    ' event are skipped.
                    Me._NMineralisationIndexID = value.Sugar_NMineralisationIndexID
                Else
                    ' Clearing the parent resets the key to 0, again without raising a separate
                    ' change event for the key property.
                    Me._NMineralisationIndexID = 0
                End If
                Me.SendPropertyChanged("Ref_Sugar_NMineralisationIndex")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' These two raisers are Overridable, so a subclass can change how notifications are sent for
    ''' every property at once.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class


'---- Ref_Sugar_DryMass_Rate ----
<Table(Name:="dbo.Ref_Sugar_DryMass_Rate")> _
Public Class Ref_Sugar_DryMass_Rate
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' As in the other classes, one empty-named instance is reused for every PropertyChanging
    ''' raised by dry mass rows.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _CropDryMassRateID As Integer
    Private _DryMassRate As Decimal
    Private _Description As String
    Private _LastUpdatedDate As DateTime

    ''' <summary>
    ''' Holds the child credit rows. Because the association is keyed on DryMassRate, credits are
    ''' matched by that decimal value, not by the identity key.
    ''' </summary>
    Private _Ref_Sugar_LegumeCrop_Credits As EntitySet(Of Ref_Sugar_LegumeCrop_Credit)


    '---- Instantiate a NEW instance(Table) --
    Public Sub New()
        MyBase.New()
        ' The set is created in the constructor, so the getter never returns Nothing. The two
        ' callbacks passed in run whenever a credit is added to or removed from the set.
        Me._Ref_Sugar_LegumeCrop_Credits = New EntitySet(Of Ref_Sugar_LegumeCrop_Credit)(AddressOf Me.attach_Ref_Sugar_LegumeCrop_Credits, AddressOf Me.detach_Ref_Sugar_LegumeCrop_Credits)
    End Sub

    ''' <summary>
    ''' This identity key is generated by the database and copied back into _CropDryMassRateID when
    ''' the row is inserted.
    ''' </summary>
    <Column(Storage:="_CropDryMassRateID", DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, AutoSync:=AutoSync.OnInsert)> _
    Public Property Sugar_DryMass_RateID() As Integer
        Get
            Return _CropDryMassRateID
        End Get
        Set(ByVal value As Integer)
            If ((_CropDryMassRateID = value) = False) Then
                Me.SendPropertyChanging()
                Me._CropDryMassRateID = value
                Me.SendPropertyChanged("Sugar_DryMass_RateID")
            End If
        End Set
    End Property

    <Column(Storage:="_DryMassRate", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property DryMassRate() As Decimal
        Get
            Return _DryMassRate
        End Get
        Set(ByVal value As Decimal)
            ' As with the other Decimal columns, 2.0 and 2.00 compare equal here, so no change
            ' events are raised between them.
            If (_DryMassRate = value = False) Then
                Me.SendPropertyChanging()
                Me._DryMassRate = value
                Me.SendPropertyChanged("DryMassRate")
            End If
        End Set
    End Property

    <Column(Storage:="_Description", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(_Description, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As DateTime
        Get
            Return _LastUpdatedDate
        End Get
        Set(ByVal value As DateTime)
            If ((_LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Because ThisKey and OtherKey both name DryMassRate, editing DryMassRate on this row changes
    ''' which stored credits match it the next time the set is loaded.
    ''' </summary>
    <Association(Name:="Ref_Sugar_DryMass_Rate_Ref_Sugar_LegumeCrop_Credit", Storage:="_Ref_Sugar_LegumeCrop_Credits", OtherKey:="DryMassRate", ThisKey:="DryMassRate")> _
    Public Property Ref_Sugar_LegumeCrop_Credits() As EntitySet(Of Ref_Sugar_LegumeCrop_Credit)
        Get
            Return Me._Ref_Sugar_LegumeCrop_Credits
        End Get
        Set(ByVal value As EntitySet(Of Ref_Sugar_LegumeCrop_Credit))
            ' Assign replaces the contents of the existing set rather than swapping in a new
            ' object, so the attach and detach callbacks run for the credits involved and the set
            ' keeps its hooks.
            Me._Ref_Sugar_LegumeCrop_Credits.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChanging is raised with the shared empty-named instance, so a handler here cannot
    ''' tell which property, or which child collection, is about to change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Runs when a credit is added to the set. It raises Changing on this row, then points the
    ''' credit back at this row so both sides of the relation agree.
    ''' </summary>
    Private Sub attach_Ref_Sugar_LegumeCrop_Credits(ByVal entity As Ref_Sugar_LegumeCrop_Credit)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_DryMass_Rate = Me
    End Sub

    ''' <summary>
    ''' Runs when a credit is removed from the set. It raises Changing on this row and then clears
    ''' the credit's reference to its dry mass row.
    ''' </summary>
    Private Sub detach_Ref_Sugar_LegumeCrop_Credits(ByVal entity As Ref_Sugar_LegumeCrop_Credit)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_DryMass_Rate = Nothing
    End Sub


End Class
