' These are LINQ to SQL entity mappings for two reference tables: legume crop credit rows and
' phosphorus sorption classes. Each column setter compares the new value with the old, raises
' PropertyChanging, stores the value and raises PropertyChanged, so a DataContext can track edits.
' A credit row holds three foreign keys, each paired with an EntityRef. Its association setters
' keep both sides in step by removing the row from the old parent's collection, adding it to the
' new one and copying the key. A sorption class owns an EntitySet of application rates whose
' attach and detach callbacks set each child's back-reference.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Ref_Sugar_LegumeCrop_Credit")> _
Public Class Ref_Sugar_LegumeCrop_Credit
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' The database fills this identity key on insert, so it stays 0 on a new object until
    ''' SubmitChanges reads it back.
    ''' </summary>
    Private _LegumeCropCreditID As Integer
    Private _LegumeCropID As Integer
    Private _DryMassRate As Decimal
    Private _Harvested As Boolean
    Private _Credit_Rate As Decimal
    Private _NutrientID As Integer
    Private _LastUpdatedDate As Date

    ''' <summary>
    ''' Lazy or assigned links to parent rows. Each one is paired with the scalar key field that the
    ''' association attributes name as ThisKey.
    ''' </summary>
    Private _Ref_Sugar_LegumeCrop As EntityRef(Of Ref_Sugar_LegumeCrop)
    Private _Ref_Nutrient As EntityRef(Of Ref_Nutrient)
    Private _Ref_Sugar_DryMass_Rate As EntityRef(Of Ref_Sugar_DryMass_Rate)

    ''' <summary>
    ''' EntityRef is a structure, so assigning Nothing gives its default state: no entity and
    ''' HasLoadedOrAssignedValue False until a reference is assigned or loaded.
    ''' </summary>
    Public Sub New()
        Me._Ref_Sugar_LegumeCrop = Nothing
        Me._Ref_Nutrient = Nothing
        Me._Ref_Sugar_DryMass_Rate = Nothing
    End Sub

    ''' <summary>
    ''' IsDbGenerated with AutoSync.OnInsert makes LINQ to SQL omit this column from the INSERT and
    ''' copy the generated value back into the field afterwards.
    ''' </summary>
    <Column(Storage:="_LegumeCropCreditID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_LegumeCrop_CreditID() As Integer
        Get
            Return Me._LegumeCropCreditID
        End Get
        Set(ByVal value As Integer)
            ' Events fire only on a real change, so setting the same value does not mark the
            ' entity as modified.
            If ((Me._LegumeCropCreditID = value) = False) Then
                Me.SendPropertyChanging()
                Me._LegumeCropCreditID = value
                Me.SendPropertyChanged("Sugar_LegumeCrop_CreditID")
            End If
        End Set
    End Property
    <Column(Storage:="_LegumeCropID", DbType:="Int NOT NULL")> _
    Public Property Sugar_LegumeCropID() As Integer
        Get
            Return Me._LegumeCropID
        End Get
        Set(ByVal value As Integer)
            If ((Me._LegumeCropID = value) = False) Then
                ' Once the parent reference is loaded or assigned, changing only the key would
                ' leave it disagreeing with the entity. The key must then be changed through
                ' Ref_Sugar_LegumeCrop.
                If Me._Ref_Sugar_LegumeCrop.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LegumeCropID = value
                Me.SendPropertyChanged("Sugar_LegumeCropID")
            End If
        End Set
    End Property
    ''' <summary>
    ''' This decimal also serves as the foreign key to Ref_Sugar_DryMass_Rate, matched by value, so
    ''' the rows join on an exact Decimal(18,2) value such as 2.50.
    ''' </summary>
    <Column(Storage:="_DryMassRate", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property DryMassRate() As Decimal
        Get
            Return Me._DryMassRate
        End Get
        Set(ByVal value As Decimal)
            If ((Me._DryMassRate = value) = False) Then
                ' This is the same guard as the crop key; once the dry mass rate reference is set,
                ' change it through Ref_Sugar_DryMass_Rate instead.
                If Me._Ref_Sugar_DryMass_Rate.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._DryMassRate = value
                Me.SendPropertyChanged("DryMassRate")
            End If
        End Set
    End Property
    <Column(Storage:="_Harvested", DbType:="Bit NOT NULL")> _
    Public Property Harvested() As Boolean
        Get
            Return Me._Harvested
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Harvested = value) = False) Then
                Me.SendPropertyChanging()
                Me._Harvested = value
                Me.SendPropertyChanged("Harvested")
            End If
        End Set
    End Property
    ''' <summary>
    ''' This column is plain and has no association, so no reference guard applies.
    ''' </summary>
    <Column(Storage:="_Credit_Rate", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property Credit_Rate() As Decimal
        Get
            Return Me._Credit_Rate
        End Get
        Set(ByVal value As Decimal)
            If ((Me._Credit_Rate = value) = False) Then
                Me.SendPropertyChanging()
                Me._Credit_Rate = value
                Me.SendPropertyChanged("Credit_Rate")
            End If
        End Set
    End Property
    <Column(Storage:="_NutrientID", DbType:="Int NOT NULL")> _
    Public Property NutrientID() As Integer
        Get
            Return Me._NutrientID
        End Get
        Set(ByVal value As Integer)
            If ((Me._NutrientID = value) = False) Then
                ' This guard keeps NutrientID consistent with a loaded or assigned Ref_Nutrient.
                If Me._Ref_Nutrient.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._NutrientID = value
                Me.SendPropertyChanged("NutrientID")
            End If
        End Set
    End Property
    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the child side of the link (IsForeignKey), and Sugar_LegumeCropID on this row must
    ''' equal the parent's Sugar_LegumeCropID.
    ''' </summary>
    <Association(Name:="Ref_Sugar_LegumeCrop_Ref_Sugar_LegumeCrop_Credit", Storage:="_Ref_Sugar_LegumeCrop", ThisKey:="Sugar_LegumeCropID", OtherKey:="Sugar_LegumeCropID", IsForeignKey:=True)> _
    Public Property Ref_Sugar_LegumeCrop() As Ref_Sugar_LegumeCrop
        Get
            Return Me._Ref_Sugar_LegumeCrop.Entity
        End Get
        Set(ByVal value As Ref_Sugar_LegumeCrop)
            Dim previousValue As Ref_Sugar_LegumeCrop = Me._Ref_Sugar_LegumeCrop.Entity
            ' The body runs when the entity changes or when the reference has never been set, so
            ' even a first assignment of Nothing marks the reference as assigned.
            If (Not Equals(previousValue, value) OrElse (Me._Ref_Sugar_LegumeCrop.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The row is detached from the old parent first. Entity is cleared before Remove,
                ' so if the parent's collection calls back into this setter with Nothing, the
                ' guard above finds no change and stops.
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Sugar_LegumeCrop.Entity = Nothing
                    previousValue.Ref_Sugar_LegumeCrop_Credits.Remove(Me)
                End If
                Me._Ref_Sugar_LegumeCrop.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Ref_Sugar_LegumeCrop_Credits.Add(Me)
                    ' The key is written to the field directly, because the Sugar_LegumeCropID
                    ' setter would now throw with the reference set.
                    Me._LegumeCropID = value.Sugar_LegumeCropID
                Else
                    ' Nothing converts to 0 for an Integer, so clearing the parent leaves key 0
                    ' rather than a database null.
                    Me._LegumeCropID = Nothing
                End If
                Me.SendPropertyChanged("Ref_Sugar_LegumeCrop")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This works like the crop link, and the row joins the nutrient's Ref_Sugar_LegumeCrop_Credits
    ''' collection.
    ''' </summary>
    <Association(Name:="Ref_Nutrient_Ref_Sugar_LegumeCrop_Credit", Storage:="_Ref_Nutrient", ThisKey:="NutrientID", OtherKey:="NutrientID", IsForeignKey:=True)> _
    Public Property Ref_Nutrient() As Ref_Nutrient
        Get
            Return Me._Ref_Nutrient.Entity
        End Get
        Set(ByVal value As Ref_Nutrient)
            Dim previousValue As Ref_Nutrient = Me._Ref_Nutrient.Entity
            If (Not Equals(previousValue, value) OrElse (Me._Ref_Nutrient.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Nutrient.Entity = Nothing
                    previousValue.Ref_Sugar_LegumeCrop_Credits.Remove(Me)
                End If
                Me._Ref_Nutrient.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Ref_Sugar_LegumeCrop_Credits.Add(Me)
                    ' The field is set directly for the same reason as the crop key, since
                    ' NutrientID's setter would throw here.
                    Me._NutrientID = value.NutrientID
                Else
                    Me._NutrientID = Nothing
                End If
                Me.SendPropertyChanged("Ref_Nutrient")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The join is on the decimal DryMassRate value on both sides, not on an identity column.
    ''' </summary>
    <Association(Name:="Ref_Sugar_DryMass_Rate_Ref_Sugar_LegumeCrop_Credit", Storage:="_Ref_Sugar_DryMass_Rate", ThisKey:="DryMassRate", OtherKey:="DryMassRate", IsForeignKey:=True)> _
    Public Property Ref_Sugar_DryMass_Rate() As Ref_Sugar_DryMass_Rate
        Get
            Return Me._Ref_Sugar_DryMass_Rate.Entity
        End Get
        Set(ByVal value As Ref_Sugar_DryMass_Rate)
            Dim previousValue As Ref_Sugar_DryMass_Rate = Me._Ref_Sugar_DryMass_Rate.Entity
            If (Not Equals(previousValue, value) OrElse (Me._Ref_Sugar_DryMass_Rate.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Sugar_DryMass_Rate.Entity = Nothing
                    previousValue.Ref_Sugar_LegumeCrop_Credits.Remove(Me)
                End If
                Me._Ref_Sugar_DryMass_Rate.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Ref_Sugar_LegumeCrop_Credits.Add(Me)
                    Me._DryMassRate = value.DryMassRate
                Else
                    ' Nothing converts to 0D here, so clearing the reference sets DryMassRate to
                    ' 0.00.
                    Me._DryMassRate = Nothing
                End If
                Me.SendPropertyChanged("Ref_Sugar_DryMass_Rate")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name is reused for every changing event, so
    ''' listeners learn only that some property on this row is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs([String].Empty)

    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden delegate field Visual Basic creates for the event.
        ' Testing it skips raising when there are no subscribers.
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new args object carries the actual property name, unlike the changing event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

''' <summary>
''' Each row names a phosphorus sorption class and the PBI bounds it covers, and it owns the
''' application rates that reference it by class code.
''' </summary>
<Table(Name:="dbo.Ref_Sugar_Phosphorus_SorptionClass")> _
Public Class Ref_Sugar_Phosphorus_SorptionClass
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _PSorptionClassID As Integer
    Private _P_Sorption_Class As String
    ''' <summary>
    ''' PBI_From and PBI_To are stored exactly as given.
    ''' </summary>
    Private _PBI_From As Decimal
    Private _PBI_To As Decimal
    Private _LastUpdatedDate As Date

    Private _Ref_Sugar_Phosphorus_AppRates As EntitySet(Of Ref_Sugar_Phosphorus_AppRate)

    Public Sub New()
        ' The callbacks run whenever an item enters or leaves the set, so each child's
        ' back-reference follows the collection.
        Me._Ref_Sugar_Phosphorus_AppRates = New EntitySet(Of Ref_Sugar_Phosphorus_AppRate)(AddressOf Me.attach_Ref_Sugar_Phosphorus_AppRates, AddressOf Me.detach_Ref_Sugar_Phosphorus_AppRates)
    End Sub

    <Column(Storage:="_PSorptionClassID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_Phosphorus_SorptionClassID() As Integer
        Get
            Return Me._PSorptionClassID
        End Get
        Set(ByVal value As Integer)
            If ((Me._PSorptionClassID = value) = False) Then
                Me.SendPropertyChanging()
                Me._PSorptionClassID = value
                Me.SendPropertyChanged("Sugar_Phosphorus_SorptionClassID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The class code, at most five characters, is the key the app-rate association joins on,
    ''' instead of the identity column.
    ''' </summary>
    <Column(Storage:="_P_Sorption_Class", DbType:="VarChar(5) NOT NULL", CanBeNull:=False)> _
    Public Property P_Sorption_Class() As String
        Get
            Return Me._P_Sorption_Class
        End Get
        Set(ByVal value As String)
            ' String.Equals treats two Nothing values as equal and Nothing versus a string as
            ' different, so the first real assignment always raises events.
            If (String.Equals(Me._P_Sorption_Class, value) = False) Then
                Me.SendPropertyChanging()
                Me._P_Sorption_Class = value
                Me.SendPropertyChanged("P_Sorption_Class")
            End If
        End Set
    End Property

    <Column(Storage:="_PBI_From", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property PBI_From() As Decimal
        Get
            Return Me._PBI_From
        End Get
        Set(ByVal value As Decimal)
            If ((Me._PBI_From = value) = False) Then
                Me.SendPropertyChanging()
                Me._PBI_From = value
                Me.SendPropertyChanged("PBI_From")
            End If
        End Set
    End Property

    <Column(Storage:="_PBI_To", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property PBI_To() As Decimal
        Get
            Return Me._PBI_To
        End Get
        Set(ByVal value As Decimal)
            If ((Me._PBI_To = value) = False) Then
                Me.SendPropertyChanging()
                Me._PBI_To = value
                Me.SendPropertyChanged("PBI_To")
            End If
        End Set
    End Property

    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._LastUpdatedDate = value) = False) Then
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the parent side of the link (no IsForeignKey). It matches children whose
    ''' P_Sorption_Class equals this row's code, so changing the code changes which rates belong
    ''' here.
    ''' </summary>
    <Association(Name:="Ref_Sugar_Phosphorus_SorptionClass_Ref_Sugar_Phosphorus_AppRate", Storage:="_Ref_Sugar_Phosphorus_AppRates", ThisKey:="P_Sorption_Class", OtherKey:="P_Sorption_Class")> _
    Public Property Ref_Sugar_Phosphorus_AppRates() As EntitySet(Of Ref_Sugar_Phosphorus_AppRate)
        Get
            Return Me._Ref_Sugar_Phosphorus_AppRates
        End Get
        Set(ByVal value As EntitySet(Of Ref_Sugar_Phosphorus_AppRate))
            ' Assign replaces the contents of the existing set, not the set itself, so the attach
            ' and detach callbacks stay wired and run for each item moved.
            Me._Ref_Sugar_Phosphorus_AppRates.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs([String].Empty)

    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The EntitySet calls this when a rate is added. Setting the child's reference to this class
    ''' lets the child update its own key.
    ''' </summary>
    Private Sub attach_Ref_Sugar_Phosphorus_AppRates(ByVal entity As Ref_Sugar_Phosphorus_AppRate)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_Phosphorus_SorptionClass = Me
    End Sub

    ''' <summary>
    ''' The EntitySet calls this when a rate is removed. It clears the child's back-reference so the
    ''' child no longer points at this class.
    ''' </summary>
    Private Sub detach_Ref_Sugar_Phosphorus_AppRates(ByVal entity As Ref_Sugar_Phosphorus_AppRate)
        Me.SendPropertyChanging()
        entity.Ref_Sugar_Phosphorus_SorptionClass = Nothing
    End Sub

End Class
