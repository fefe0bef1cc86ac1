' Maps each row of dbo.CropLocation to an object through LINQ to SQL attributes, and reports every
' real change to its properties through the PropertyChanging and PropertyChanged events. It links
' a crop to an optional location and an optional enterprise, and owns a set of
' CropLocationNEfficency rows. The scalar key properties and the Location, Ref_Crop and Enterprise
' references are kept in step. Setting a reference copies the parent's key into the matching
' field, and setting a key directly is refused once that reference holds a value. Adding or
' removing children through CropLocationNEfficencies calls back into this class so each child
' points at the right parent.
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CropLocation")>  _
Public Class CropLocation
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"

    ''' <summary>
    ''' Primary key of the row; LINQ to SQL uses it to identify this entity.
    ''' </summary>
    Private _CropLocationID As Integer

    ''' <summary>
    ''' Foreign key to Ref_Crop; it is written directly by the Ref_Crop setter and through CropID
    ''' only while that reference is empty.
    ''' </summary>
    Private _CropID As Integer

    ''' <summary>
    ''' Nullable foreign key to Location; Nothing means the row has no location.
    ''' </summary>
    Private _LocationID As Global.System.Nullable(Of Integer)

    Private _EnterpriseID As Global.System.Nullable(Of Integer)

    Private _PotentialYieldIntercept As Global.System.Nullable(Of Decimal)

    Private _PotentialYieldSlope As Global.System.Nullable(Of Decimal)

    Private _ProteinToNConversion As Decimal

    Private _DefaultYield As Decimal

    Private _DefaultProtein As Decimal

    ''' <summary>
    ''' Row version column; it is excluded from update conflict checks by its mapping.
    ''' </summary>
    Private _UpdateVer As Binary

    ''' <summary>
    ''' Child rows whose CropLocationID equals this row's key; it is created in the constructor with
    ''' attach and detach callbacks.
    ''' </summary>
    Private _CropLocationNEfficencies As EntitySet(Of CropLocationNEfficency)

    ''' <summary>
    ''' Holds the Location parent; a loaded or assigned value here locks LocationID against direct
    ''' changes.
    ''' </summary>
    Private _Location As EntityRef(Of Location)

    Private _Ref_Crop As EntityRef(Of Ref_Crop)

    Private _Enterprise As EntityRef(Of Enterprise)

#End Region

    Public Sub New()

        ' Passing the attach and detach callbacks means every Add or Remove on the set also sets
        ' or clears the child's CropLocation reference.
        Me._CropLocationNEfficencies = New EntitySet(Of CropLocationNEfficency)(AddressOf Me.attach_CropLocationNEfficencies, AddressOf Me.detach_CropLocationNEfficencies)

        ' EntityRef is a structure, so this yields an empty reference with no loaded or assigned
        ' value, which leaves CropID, LocationID and EnterpriseID free to be set directly.
        Me._Location = CType(Nothing, EntityRef(Of Location))

        Me._Ref_Crop = CType(Nothing, EntityRef(Of Ref_Crop))

        Me._Enterprise = CType(Nothing, EntityRef(Of Enterprise))

    End Sub

#Region "Public Properties"

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropLocationID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CropLocationID() As Integer

        Get

            Return Me._CropLocationID

        End Get

        Set

            ' Every setter follows this order: compare, raise PropertyChanging, store, raise
            ' PropertyChanged. Writing the same value raises no events, so change tracking is not
            ' disturbed by no-op assignments.
            If ((Me._CropLocationID = value) _
                          = false) Then

                Me.SendPropertyChanging

                Me._CropLocationID = value

                Me.SendPropertyChanged("CropLocationID")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropID", DbType:="Int NOT NULL")>  _
    Public Property CropID() As Integer

        Get

            Return Me._CropID

        End Get

        Set

            If ((Me._CropID = value) _
                          = false) Then

                ' Once a Ref_Crop is loaded or assigned, the key may only change through the
                ' Ref_Crop property; setting CropID here throws, so the key and the reference
                ' cannot disagree.
                If Me._Ref_Crop.HasLoadedOrAssignedValue Then

                    Throw New ForeignKeyReferenceAlreadyHasValueException()

                End If

                Me.SendPropertyChanging

                Me._CropID = value

                Me.SendPropertyChanged("CropID")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocationID", DbType:="Int")>  _
    Public Property LocationID() As Global.System.Nullable(Of Integer)

        Get

            Return Me._LocationID

        End Get

        Set

            ' Equals is used because VB's = on two Nullable values returns Nothing when either
            ' side is Nothing; for example Nothing compared with 5 by Equals gives False, so the
            ' change is applied.
            If (Me._LocationID.Equals(value) = false) Then

                If Me._Location.HasLoadedOrAssignedValue Then

                    Throw New ForeignKeyReferenceAlreadyHasValueException()

                End If

                Me.SendPropertyChanging

                Me._LocationID = value

                Me.SendPropertyChanged("LocationID")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnterpriseID", DbType:="Int")>  _
    Public Property EnterpriseID() As Global.System.Nullable(Of Integer)

        Get

            Return Me._EnterpriseID

        End Get

        Set

            If (Me._EnterpriseID.Equals(value) = false) Then

                If Me._Enterprise.HasLoadedOrAssignedValue Then

                    Throw New ForeignKeyReferenceAlreadyHasValueException()

                End If

                Me.SendPropertyChanging

                Me._EnterpriseID = value

                Me.SendPropertyChanged("EnterpriseID")

            End If

        End Set

    End Property

    ''' <summary>
    ''' The column is Decimal(18,2), so values with more than two decimal places are not stored
    ''' exactly as set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PotentialYieldIntercept", DbType:="Decimal(18,2)")>  _
    Public Property PotentialYieldIntercept() As Global.System.Nullable(Of Decimal)

        Get

            Return Me._PotentialYieldIntercept

        End Get

        Set

            If (Me._PotentialYieldIntercept.Equals(value) = false) Then

                Me.SendPropertyChanging

                Me._PotentialYieldIntercept = value

                Me.SendPropertyChanged("PotentialYieldIntercept")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PotentialYieldSlope", DbType:="Decimal(18,2)")>  _
    Public Property PotentialYieldSlope() As Global.System.Nullable(Of Decimal)

        Get

            Return Me._PotentialYieldSlope

        End Get

        Set

            If (Me._PotentialYieldSlope.Equals(value) = false) Then

                Me.SendPropertyChanging

                Me._PotentialYieldSlope = value

                Me.SendPropertyChanged("PotentialYieldSlope")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProteinToNConversion", DbType:="Decimal(18,2) NOT NULL")>  _
    Public Property ProteinToNConversion() As Decimal

        Get

            Return Me._ProteinToNConversion

        End Get

        Set

            If ((Me._ProteinToNConversion = value) _
                          = false) Then

                Me.SendPropertyChanging

                Me._ProteinToNConversion = value

                Me.SendPropertyChanged("ProteinToNConversion")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultYield", DbType:="Decimal(18,2) NOT NULL")>  _
    Public Property DefaultYield() As Decimal

        Get

            Return Me._DefaultYield

        End Get

        Set

            If ((Me._DefaultYield = value) _
                          = false) Then

                Me.SendPropertyChanging

                Me._DefaultYield = value

                Me.SendPropertyChanged("DefaultYield")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DefaultProtein", DbType:="Decimal(18,2) NOT NULL")>  _
    Public Property DefaultProtein() As Decimal

        Get

            Return Me._DefaultProtein

        End Get

        Set

            If ((Me._DefaultProtein = value) _
                          = false) Then

                Me.SendPropertyChanging

                Me._DefaultProtein = value

                Me.SendPropertyChanged("DefaultProtein")

            End If

        End Set

    End Property

    ''' <summary>
    ''' UpdateCheck.Never keeps this column out of the WHERE clause that LINQ to SQL builds to
    ''' detect conflicting updates.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, _
        UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As Binary

        Get

            Return Me._UpdateVer

        End Get

        Set

            ' Object.Equals compares the two Binary values and also handles either being Nothing.
            If (Object.Equals(Me._UpdateVer, value) = false) Then

                Me.SendPropertyChanging

                Me._UpdateVer = value

                Me.SendPropertyChanged("UpdateVer")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CropLocation_CropLocationNEfficency", Storage:="_CropLocationNEfficencies", ThisKey:="CropLocationID", OtherKey:="CropLocationID")>  _
    Public Property CropLocationNEfficencies() As EntitySet(Of CropLocationNEfficency)

        Get

            Return Me._CropLocationNEfficencies

        End Get

        Set

            ' Assign replaces the set's contents, and the attach and detach callbacks run for each
            ' entity added or removed.
            Me._CropLocationNEfficencies.Assign(value)

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Location_CropLocation", Storage:="_Location", ThisKey:="LocationID", OtherKey:="LocationID", IsForeignKey:=true)>  _
    Public Property Location() As Location

        Get
            Return Me._Location.Entity
        End Get

        Set

            Dim previousValue As Location = Me._Location.Entity

            ' The second test lets the setter run even when the value matches, if the reference
            ' has never been loaded or assigned, so the first assignment always records the
            ' reference.
            If (Object.Equals(previousValue, value) = false OrElse _
                Me._Location.HasLoadedOrAssignedValue = false) Then

                Me.SendPropertyChanging

                ' Entity is cleared before Remove is called on the old parent's collection, so if
                ' that collection calls back into this setter, the nested call finds nothing to
                ' change.
                If Not previousValue Is Nothing Then
                    Me._Location.Entity = Nothing
                    previousValue.CropLocations.Remove(Me)
                End If

                ' The new parent is stored before it is added to its collection and before the key
                ' is copied.
                Me._Location.Entity = value

                If Not value Is Nothing Then
                    value.CropLocations.Add(Me)
                    ' The key field is written directly, not through LocationID, whose guard would
                    ' throw now that the reference is assigned; for example, a Location with
                    ' LocationID 12 leaves _LocationID at 12.
                    Me._LocationID = value.LocationID
                Else
                    ' Clearing the reference also clears the nullable key, so the row keeps no
                    ' stale location.
                    Me._LocationID = Nothing
                End If

                Me.SendPropertyChanged("Location")

            End If
        End Set

    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_Crop_CropLocation", Storage:="_Ref_Crop", ThisKey:="CropID", OtherKey:="CropID", IsForeignKey:=true)>  _
    Public Property Ref_Crop() As Ref_Crop

        Get
            Return Me._Ref_Crop.Entity
        End Get

        Set

            Dim previousValue As Ref_Crop = Me._Ref_Crop.Entity

            If (Object.Equals(previousValue, value) = false OrElse _
                Me._Ref_Crop.HasLoadedOrAssignedValue = false) Then

                Me.SendPropertyChanging

                If Not previousValue Is Nothing Then
                    Me._Ref_Crop.Entity = Nothing
                    previousValue.CropLocations.Remove(Me)
                End If

                Me._Ref_Crop.Entity = value

                If Not value Is Nothing Then
                    value.CropLocations.Add(Me)
                    Me._CropID = value.CropID
                Else
                    ' CropID is not nullable, so removing the crop reference sets the key to 0
                    ' instead of Nothing.
                    Me._CropID = 0
                End If

                Me.SendPropertyChanged("Ref_Crop")

            End If

        End Set

    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_CropLocation", Storage:="_Enterprise", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID", IsForeignKey:=true)>  _
    Public Property Enterprise() As Enterprise

        Get
            Return Me._Enterprise.Entity
        End Get

        Set

            Dim previousValue As Enterprise = Me._Enterprise.Entity

            If (Object.Equals(previousValue, value) = false OrElse _
                Me._Enterprise.HasLoadedOrAssignedValue = false) Then

                Me.SendPropertyChanging

                If Not previousValue Is Nothing Then
                    Me._Enterprise.Entity = Nothing
                    ' The row leaves the old enterprise's CropLocations before it joins the new
                    ' one, so it is never listed under both.
                    previousValue.CropLocations.Remove(Me)

                End If

                Me._Enterprise.Entity = value

                If Not value Is Nothing Then
                    value.CropLocations.Add(Me)
                    Me._EnterpriseID = value.EnterpriseID
                Else
                    ' EnterpriseID is nullable, so clearing Enterprise stores Nothing in the key.
                    Me._EnterpriseID = Nothing
                End If

                Me.SendPropertyChanged("Enterprise")

            End If
        End Set

    End Property

#End Region


    Public Event PropertyChanging As PropertyChangingEventHandler _
        Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging call,
    ''' so Changing handlers cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Protected Overridable Sub SendPropertyChanging()

        ' The event is raised only when a handler is attached, which avoids work when nothing
        ' listens.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then

            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)

        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])

        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Unlike the Changing event, each Changed event gets new arguments that carry the
            ' property's name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))

        End If

    End Sub

#Region "Private EntitySet Attach and Detach Methods"

    ''' <summary>
    ''' Called when a child is added to CropLocationNEfficencies; setting the child's CropLocation
    ''' to this row ties the child to this parent.
    ''' </summary>
    Private Sub attach_CropLocationNEfficencies(entity As CropLocationNEfficency)

        Me.SendPropertyChanging

        entity.CropLocation = Me

    End Sub

    ''' <summary>
    ''' Called when a child is removed; clearing the child's CropLocation unlinks the child from
    ''' this parent.
    ''' </summary>
    Private Sub detach_CropLocationNEfficencies(entity As CropLocationNEfficency)

        Me.SendPropertyChanging

        entity.CropLocation = Nothing

    End Sub


#End Region


End Class
