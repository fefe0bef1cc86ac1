' Maps one row of dbo.Ref_Sugar_MillByProduct_Credit to an object for LINQ to SQL. The row ties a
' mill by-product, a crop cycle and a nutrient together with an application-rate range from
' AppRate_From to AppRate_To, an optional credit rate and an optional ApplyNoNutrient flag. Each
' of the three foreign keys is held twice: as a raw integer field and as an EntityRef to the
' parent object. The key setters refuse to change once the matching reference is loaded or
' assigned. The reference setters rewrite the key field directly and keep the parent's
' Ref_Sugar_MillByProduct_Credits collection in step, removing this row from the old parent before
' adding it to the new one.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Ref_Sugar_MillByProduct_Credit")> _
Partial Public Class Ref_Sugar_MillByProduct_Credit : Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Reused for every PropertyChanging raise because the changing notice never names a property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _MillByProductCreditID As Integer

    ''' <summary>
    ''' Backs the public Sugar_MillByProductID property and is the key that the
    ''' Ref_Sugar_MillByProduct reference setter overwrites directly.
    ''' </summary>
    Private _ByProductTypeID As Integer

    Private _CropCycleID As Integer

    Private _AppRate_From As Decimal

    Private _AppRate_To As Decimal

    Private _NutrientID As Integer

    ''' <summary>
    ''' Nullable because the Credit_Rate column allows NULL; Nothing maps to a database NULL rather
    ''' than 0.
    ''' </summary>
    Private _Credit_Rate As System.Nullable(Of Decimal)

    Private _ApplyNoNutrient As System.Nullable(Of Boolean)

    Private _LastUpdatedDate As Date

    ''' <summary>
    ''' EntityRef is a structure that defers loading the parent row. Its HasLoadedOrAssignedValue
    ''' flag tells the setters below whether the reference has been loaded or set yet.
    ''' </summary>
    Private _Ref_Sugar_CropCycle As EntityRef(Of Ref_Sugar_CropCycle)

    Private _Ref_Nutrient As EntityRef(Of Ref_Nutrient)

    Private _Ref_Sugar_MillByProduct As EntityRef(Of Ref_Sugar_MillByProduct)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnSugar_MillByProduct_CreditIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSugar_MillByProduct_CreditIDChanged()
    End Sub
    Partial Private Sub OnSugar_MillByProductIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSugar_MillByProductIDChanged()
    End Sub
    Partial Private Sub OnSugar_CropCycleIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnSugar_CropCycleIDChanged()
    End Sub
    Partial Private Sub OnAppRate_FromChanging(ByVal value As Decimal)
    End Sub
    Partial Private Sub OnAppRate_FromChanged()
    End Sub
    Partial Private Sub OnAppRate_ToChanging(ByVal value As Decimal)
    End Sub
    Partial Private Sub OnAppRate_ToChanged()
    End Sub
    Partial Private Sub OnNutrientIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnNutrientIDChanged()
    End Sub
    Partial Private Sub OnCredit_RateChanging(ByVal value As System.Nullable(Of Decimal))
    End Sub
    Partial Private Sub OnCredit_RateChanged()
    End Sub
    Partial Private Sub OnApplyNoNutrientChanging(ByVal value As System.Nullable(Of Boolean))
    End Sub
    Partial Private Sub OnApplyNoNutrientChanged()
    End Sub
    Partial Private Sub OnLastUpdatedDateChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnLastUpdatedDateChanged()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        ' Resetting each EntityRef to its default leaves it neither loaded nor assigned, so the
        ' first call to each reference setter always runs its body, even for Nothing.
        Me._Ref_Sugar_CropCycle = CType(Nothing, EntityRef(Of Ref_Sugar_CropCycle))
        Me._Ref_Nutrient = CType(Nothing, EntityRef(Of Ref_Nutrient))
        Me._Ref_Sugar_MillByProduct = CType(Nothing, EntityRef(Of Ref_Sugar_MillByProduct))
        OnCreated()
    End Sub

    ''' <summary>
    ''' Database-generated identity key; after an insert, AutoSync.OnInsert writes the new value
    ''' back into _MillByProductCreditID.
    ''' </summary>
    <Column(Storage:="_MillByProductCreditID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property Sugar_MillByProduct_CreditID() As Integer
        Get
            Return Me._MillByProductCreditID
        End Get
        Set(ByVal value As Integer)
            If (Me._MillByProductCreditID <> value) Then
                Me.OnSugar_MillByProduct_CreditIDChanging(value)
                Me.SendPropertyChanging()
                Me._MillByProductCreditID = value
                Me.SendPropertyChanged("Sugar_MillByProduct_CreditID")
                Me.OnSugar_MillByProduct_CreditIDChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_ByProductTypeID", DbType:="Int NOT NULL")> _
    Public Property Sugar_MillByProductID() As Integer
        Get
            Return Me._ByProductTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ByProductTypeID = value)  _
                        = False) Then
                ' Once the parent object is loaded or assigned, the raw key can only change
                ' through the Ref_Sugar_MillByProduct property. Setting the key directly would
                ' leave key and reference disagreeing, so this throws
                ' ForeignKeyReferenceAlreadyHasValueException instead.
                If Me._Ref_Sugar_MillByProduct.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnSugar_MillByProductIDChanging(value)
                Me.SendPropertyChanging()
                Me._ByProductTypeID = value
                Me.SendPropertyChanged("Sugar_MillByProductID")
                Me.OnSugar_MillByProductIDChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_CropCycleID", DbType:="Int NOT NULL")> _
    Public Property Sugar_CropCycleID() As Integer
        Get
            Return Me._CropCycleID
        End Get
        Set(ByVal value As Integer)
            If ((Me._CropCycleID = value)  _
                        = False) Then
                ' Same rule for the crop cycle. After Ref_Sugar_CropCycle has been read or set,
                ' assigning a different Sugar_CropCycleID throws; assigning the current value
                ' returns before the check.
                If Me._Ref_Sugar_CropCycle.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnSugar_CropCycleIDChanging(value)
                Me.SendPropertyChanging()
                Me._CropCycleID = value
                Me.SendPropertyChanged("Sugar_CropCycleID")
                Me.OnSugar_CropCycleIDChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lower bound of the application-rate range; the column keeps two decimal places. The setter
    ''' does not compare it with AppRate_To.
    ''' </summary>
    <Column(Storage:="_AppRate_From", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property AppRate_From() As Decimal
        Get
            Return Me._AppRate_From
        End Get
        Set(ByVal value As Decimal)
            If (Me._AppRate_From <> value) Then
                Me.OnAppRate_FromChanging(value)
                Me.SendPropertyChanging()
                Me._AppRate_From = value
                Me.SendPropertyChanged("AppRate_From")
                Me.OnAppRate_FromChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_AppRate_To", DbType:="Decimal(18,2) NOT NULL")> _
    Public Property AppRate_To() As Decimal
        Get
            Return Me._AppRate_To
        End Get
        Set(ByVal value As Decimal)
            If (Me._AppRate_To <> value) Then
                Me.OnAppRate_ToChanging(value)
                Me.SendPropertyChanging()
                Me._AppRate_To = value
                Me.SendPropertyChanged("AppRate_To")
                Me.OnAppRate_ToChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_NutrientID", DbType:="Int NOT NULL")> _
    Public Property NutrientID() As Integer
        Get
            Return Me._NutrientID
        End Get
        Set(ByVal value As Integer)
            If ((Me._NutrientID = value)  _
                        = False) Then
                ' Throws if Ref_Nutrient was already loaded or assigned, so a nutrient change
                ' after that point must go through the reference property.
                If Me._Ref_Nutrient.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.OnNutrientIDChanging(value)
                Me.SendPropertyChanging()
                Me._NutrientID = value
                Me.SendPropertyChanged("NutrientID")
                Me.OnNutrientIDChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_Credit_Rate", DbType:="Decimal(18,2)")> _
    Public Property Credit_Rate() As System.Nullable(Of Decimal)
        Get
            Return Me._Credit_Rate
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Nullable.Equals treats Nothing and Nothing as equal but Nothing and 0 as different.
            ' Clearing a rate of 0 to Nothing therefore still raises both events.
            If (Me._Credit_Rate.Equals(value) = False) Then
                Me.OnCredit_RateChanging(value)
                Me.SendPropertyChanging()
                Me._Credit_Rate = value
                Me.SendPropertyChanged("Credit_Rate")
                Me.OnCredit_RateChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_ApplyNoNutrient", DbType:="Bit")> _
    Public Property ApplyNoNutrient() As System.Nullable(Of Boolean)
        Get
            Return Me._ApplyNoNutrient
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            ' Same comparison for the flag: Nothing, False and True are three distinct values, so
            ' moving from Nothing to False counts as a change.
            If (Me._ApplyNoNutrient.Equals(value) = False) Then
                Me.OnApplyNoNutrientChanging(value)
                Me.SendPropertyChanging()
                Me._ApplyNoNutrient = value
                Me.SendPropertyChanged("ApplyNoNutrient")
                Me.OnApplyNoNutrientChanged()
            End If
        End Set
    End Property

    <Column(Storage:="_LastUpdatedDate", DbType:="DateTime NOT NULL")> _
    Public Property LastUpdatedDate() As Date
        Get
            Return Me._LastUpdatedDate
        End Get
        Set(ByVal value As Date)
            If (Me._LastUpdatedDate <> value) Then
                Me.OnLastUpdatedDateChanging(value)
                Me.SendPropertyChanging()
                Me._LastUpdatedDate = value
                Me.SendPropertyChanged("LastUpdatedDate")
                Me.OnLastUpdatedDateChanged()
            End If
        End Set
    End Property

    <Association(Name:="Ref_Sugar_CropCycle_Ref_Sugar_MillByProduct_Credit", Storage:="_Ref_Sugar_CropCycle", ThisKey:="Sugar_CropCycleID", OtherKey:="Sugar_CropCycleID", IsForeignKey:=True)> _
    Public Property Ref_Sugar_CropCycle() As Ref_Sugar_CropCycle
        Get
            Return Me._Ref_Sugar_CropCycle.Entity
        End Get
        Set(ByVal value As Ref_Sugar_CropCycle)
            Dim previousValue As Ref_Sugar_CropCycle = Me._Ref_Sugar_CropCycle.Entity
            ' The second test lets the body run on a first assignment even when value equals the
            ' current entity. For example, setting Nothing on a new object still marks the
            ' reference assigned and writes 0 into _CropCycleID.
            If ((Object.Equals(previousValue, value) = False)  _
                        OrElse (Me._Ref_Sugar_CropCycle.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' The reference is cleared before Remove is called, so any callback that sets
                    ' this property back to Nothing finds nothing left to change.
                    Me._Ref_Sugar_CropCycle.Entity = Nothing
                    previousValue.Ref_Sugar_MillByProduct_Credits.Remove(Me)
                End If
                ' The new entity is stored before Add is called, so a callback that re-enters this
                ' setter with the same value sees an equal, assigned reference and does nothing.
                Me._Ref_Sugar_CropCycle.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Ref_Sugar_MillByProduct_Credits.Add(Me)
                    ' The key is written straight to the field, not through Sugar_CropCycleID,
                    ' whose setter would now throw because the reference is assigned.
                    ' OnSugar_CropCycleIDChanging/Changed are not run and no "Sugar_CropCycleID"
                    ' PropertyChanged is raised.
                    Me._CropCycleID = value.Sugar_CropCycleID
                Else
                    ' Detaching from any crop cycle leaves the key at 0 rather than keeping the
                    ' old parent's ID.
                    Me._CropCycleID = 0
                End If
                Me.SendPropertyChanged("Ref_Sugar_CropCycle")
            End If
        End Set
    End Property

    <Association(Name:="Ref_Nutrient_Ref_Sugar_MillByProduct_Credit", Storage:="_Ref_Nutrient", ThisKey:="NutrientID", OtherKey:="NutrientID", IsForeignKey:=True)> _
    Public Property Ref_Nutrient() As Ref_Nutrient
        Get
            Return Me._Ref_Nutrient.Entity
        End Get
        Set(ByVal value As Ref_Nutrient)
            Dim previousValue As Ref_Nutrient = Me._Ref_Nutrient.Entity
            ' Same guard as the crop-cycle reference: unequal objects, or a reference never loaded
            ' or assigned, let the body run.
            If ((Object.Equals(previousValue, value) = False)  _
                        OrElse (Me._Ref_Nutrient.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_Nutrient.Entity = Nothing
                    previousValue.Ref_Sugar_MillByProduct_Credits.Remove(Me)
                End If
                Me._Ref_Nutrient.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Ref_Sugar_MillByProduct_Credits.Add(Me)
                    ' Copies the nutrient's key into the field directly, bypassing the NutrientID
                    ' setter and its hooks. Only "Ref_Nutrient" is reported as changed.
                    Me._NutrientID = value.NutrientID
                Else
                    Me._NutrientID = 0
                End If
                Me.SendPropertyChanged("Ref_Nutrient")
            End If
        End Set
    End Property

    <Association(Name:="Ref_Sugar_MillByProduct_Ref_Sugar_MillByProduct_Credit", Storage:="_Ref_Sugar_MillByProduct", ThisKey:="Sugar_MillByProductID", OtherKey:="Sugar_MillByProductID", IsForeignKey:=True)> _
    Public Property Ref_Sugar_MillByProduct() As Ref_Sugar_MillByProduct
        Get
            Return Me._Ref_Sugar_MillByProduct.Entity
        End Get
        Set(ByVal value As Ref_Sugar_MillByProduct)
            Dim previousValue As Ref_Sugar_MillByProduct = Me._Ref_Sugar_MillByProduct.Entity
            ' This setter is also what the parent's attach and detach callbacks call, so it must
            ' tolerate being re-entered with the value already stored.
            If ((Object.Equals(previousValue, value) = False)  _
                        OrElse (Me._Ref_Sugar_MillByProduct.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' Clearing first means the parent's detach callback, which sets this property
                    ' to Nothing, compares Nothing with Nothing on an assigned reference and
                    ' returns without acting.
                    Me._Ref_Sugar_MillByProduct.Entity = Nothing
                    previousValue.Ref_Sugar_MillByProduct_Credits.Remove(Me)
                End If
                ' Assigned before Add so that the parent's attach callback, which sets this
                ' property to the same parent, finds it already stored and stops there.
                Me._Ref_Sugar_MillByProduct.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Ref_Sugar_MillByProduct_Credits.Add(Me)
                    ' The parent's current key is copied: a parent whose Sugar_MillByProductID is
                    ' 12 leaves _ByProductTypeID at 12. A parent not yet inserted still has 0
                    ' here, and this copy does not follow later changes to the parent's key.
                    Me._ByProductTypeID = value.Sugar_MillByProductID
                Else
                    Me._ByProductTypeID = 0
                End If
                Me.SendPropertyChanged("Ref_Sugar_MillByProduct")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called before each field write, so a listener can still read the old value when the event
    ''' fires.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new args object is built per call because, unlike the changing notice, this one carries
    ''' the property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
