' Maps one row of the dbo.Farm table to an object for LINQ to SQL and reports each edit to the
' DataContext's change tracker. Each column property setter follows the same steps: compare with
' the stored field, raise PropertyChanging, write the field, then raise PropertyChanged. The
' Organisation and Contact properties keep the foreign-key integers in step with the referenced
' objects and update the other object's Farms collection. The Paddocks collection calls
' attach_Paddocks and detach_Paddocks so that each Paddock's Farm reference matches the
' collection.
Option Strict On
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Farm")>  _
Partial Public Class Farm
    Inherits Object
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging event.
    ''' The change tracker only needs to know that the entity is about to change, so a new args
    ''' object is not allocated on each edit.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _FarmID As Integer
    
    Private _OrganisationID As Integer
    
    Private _ContactID As Integer
    
    Private _FarmName As String
    
    Private _GeneralNotes As String
    
    Private _FertilizerNotes As String
    
    Private _UniqueRefOther As String
    
    Private _UniqueRefLocal As System.Guid
    
    Private _UniqueRefGlobal As System.Nullable(Of System.Guid)
    
    Private _DateCreated As Date
    
    Private _DateModified As Date
    
    ''' <summary>
    ''' Row version written by the server; the only column marked IsVersion, so LINQ to SQL uses it
    ''' for optimistic concurrency instead of comparing the other columns, which are all
    ''' UpdateCheck.Never.
    ''' </summary>
    Private _UpdateVer As System.Data.Linq.Binary
    
    Private _GPSDatumID As System.Nullable(Of Integer)
    
    Private _GPSGridID As System.Nullable(Of Integer)
    
    Private _GPSFormatID As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Child Paddock rows whose FarmID matches this farm's FarmID, per the Farm_Paddock
    ''' association.
    ''' </summary>
    Private _Paddocks As EntitySet(Of Paddock)
    
    Private _Organisation As EntityRef(Of Organisation)
    
    Private _Contact As EntityRef(Of Contact)
    
    ''' <summary>
    ''' Builds the association holders before any property is used, because every association getter
    ''' and setter reads them.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' The two callbacks run whenever a Paddock is added to or removed from this set, including
        ' through Assign.
        Me._Paddocks = New EntitySet(Of Paddock)(AddressOf Me.attach_Paddocks, AddressOf Me.detach_Paddocks)
        ' An empty EntityRef holds no entity and reports HasLoadedOrAssignedValue as False, so
        ' OrganisationID can be set freely until an Organisation is loaded or assigned.
        Me._Organisation = CType(Nothing,EntityRef(Of Organisation))
        Me._Contact = CType(Nothing,EntityRef(Of Contact))
    End Sub
    
    ''' <summary>
    ''' AutoSync.OnInsert reads the identity value back into FarmID after SubmitChanges inserts the
    ''' row, so a new Farm holds 0 until then.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FarmID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property FarmID() As Integer
        Get
            Return Me._FarmID
        End Get
        Set
            ' Setting the same value again raises no events and does not mark the entity as
            ' changed.
            If ((Me._FarmID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._FarmID = value
                Me.SendPropertyChanged("FarmID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrganisationID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property OrganisationID() As Integer
        Get
            Return Me._OrganisationID
        End Get
        Set
            If ((Me._OrganisationID = value)  _
                        = false) Then
                ' Once an Organisation object is loaded or assigned, the integer key may only
                ' change through the Organisation property. Otherwise the key and the object could
                ' disagree.
                If Me._Organisation.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._OrganisationID = value
                Me.SendPropertyChanged("OrganisationID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = value)  _
                        = false) Then
                ' Same guard as OrganisationID. After a Contact is loaded or assigned, change the
                ' link through the Contact property.
                If Me._Contact.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ContactID = value
                Me.SendPropertyChanged("ContactID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FarmName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property FarmName() As String
        Get
            Return Me._FarmName
        End Get
        Set
            ' The shared String.Equals handles Nothing on either side and compares ordinally, so
            ' changing "farm" to "Farm" counts as a change.
            If (String.Equals(Me._FarmName, value) = false) Then
                Me.SendPropertyChanging
                Me._FarmName = value
                Me.SendPropertyChanged("FarmName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GeneralNotes", DbType:="Text", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GeneralNotes() As String
        Get
            Return Me._GeneralNotes
        End Get
        Set
            If (String.Equals(Me._GeneralNotes, value) = false) Then
                Me.SendPropertyChanging
                Me._GeneralNotes = value
                Me.SendPropertyChanged("GeneralNotes")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FertilizerNotes", DbType:="Text", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property FertilizerNotes() As String
        Get
            Return Me._FertilizerNotes
        End Get
        Set
            If (String.Equals(Me._FertilizerNotes, value) = false) Then
                Me.SendPropertyChanging
                Me._FertilizerNotes = value
                Me.SendPropertyChanged("FertilizerNotes")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefOther", DbType:="VarChar(15)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UniqueRefOther() As String
        Get
            Return Me._UniqueRefOther
        End Get
        Set
            If (String.Equals(Me._UniqueRefOther, value) = false) Then
                Me.SendPropertyChanging
                Me._UniqueRefOther = value
                Me.SendPropertyChanged("UniqueRefOther")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOT NULL in the database, but the field defaults to Guid.Empty, so a new Farm is saved with
    ''' an all-zero value unless the caller sets one.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueRefGlobal", DbType:="UniqueIdentifier", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UniqueRefGlobal() As System.Nullable(Of System.Guid)
        Get
            Return Me._UniqueRefGlobal
        End Get
        Set
            ' Nullable.Equals treats two Nothing values as equal and Nothing as different from any
            ' Guid, so a change between Nothing and a value is always reported.
            If (Me._UniqueRefGlobal.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._UniqueRefGlobal = value
                Me.SendPropertyChanged("UniqueRefGlobal")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Date comparison uses ticks. A value with the same ticks but a different Kind is treated as
    ''' unchanged.
    ''' </summary>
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
    ''' AutoSync.Always reloads this value after every insert and update, so after SubmitChanges it
    ''' holds the server's new row version.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Binary is a reference type, so Object.Equals is used. It handles Nothing and
            ' compares Binary contents rather than references.
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GPSDatumID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GPSDatumID() As System.Nullable(Of Integer)
        Get
            Return Me._GPSDatumID
        End Get
        Set
            ' The three GPS ids are optional integers with no association here, so any value,
            ' including Nothing, is accepted without checks.
            If (Me._GPSDatumID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._GPSDatumID = value
                Me.SendPropertyChanged("GPSDatumID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GPSGridID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GPSGridID() As System.Nullable(Of Integer)
        Get
            Return Me._GPSGridID
        End Get
        Set
            If (Me._GPSGridID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._GPSGridID = value
                Me.SendPropertyChanged("GPSGridID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GPSFormatID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GPSFormatID() As System.Nullable(Of Integer)
        Get
            Return Me._GPSFormatID
        End Get
        Set
            If (Me._GPSFormatID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._GPSFormatID = value
                Me.SendPropertyChanged("GPSFormatID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Has no IsForeignKey flag, so this is the parent side: Paddock holds the FarmID foreign key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Farm_Paddock", Storage:="_Paddocks", ThisKey:="FarmID", OtherKey:="FarmID")>  _
    Public Property Paddocks() As EntitySet(Of Paddock)
        Get
            Return Me._Paddocks
        End Get
        Set
            ' Assign replaces the set's contents rather than the set object. The attach and detach
            ' callbacks therefore still run for items that are added or removed.
            Me._Paddocks.Assign(value)
        End Set
    End Property
    
    ''' <summary>
    ''' DeleteOnNull means that setting Organisation to Nothing and then submitting deletes this
    ''' Farm rather than saving it without an organisation. DeleteRule is schema metadata for the
    ''' database's cascade.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Organisation_Farm", Storage:="_Organisation", ThisKey:="OrganisationID", OtherKey:="OrganisationID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Organisation() As Organisation
        Get
            Return Me._Organisation.Entity
        End Get
        Set
            Dim previousValue As Organisation = Me._Organisation.Entity
            ' The second test lets the first assignment go through even when it is Nothing. That
            ' marks the reference as assigned, so the OrganisationID setter throws from then on.
            If (Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Organisation.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' The reference is cleared before the old organisation's Farms list is
                    ' changed. If that removal leads back into this setter with Nothing, the
                    ' comparison finds Nothing equal to Nothing on an assigned reference and does
                    ' nothing.
                    Me._Organisation.Entity = Nothing
                    previousValue.Farms.Remove(Me)
                End If
                Me._Organisation.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Farms.Add(Me)
                    ' Writes the field directly because the OrganisationID setter would now throw.
                    ' For example, assigning an Organisation whose OrganisationID is 7 leaves
                    ' Farm.OrganisationID at 7 without a separate PropertyChanged event for it.
                    Me._OrganisationID = value.OrganisationID
                Else
                    ' CType(Nothing, Integer) is 0, so an unlinked farm carries key 0 until it is
                    ' linked again or deleted through DeleteOnNull.
                    Me._OrganisationID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Organisation")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same pattern as Organisation but without DeleteOnNull, so clearing Contact only sets
    ''' ContactID to 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_Farm", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="ContactID", IsForeignKey:=true)>  _
    Public Property Contact() As Contact
        Get
            Return Me._Contact.Entity
        End Get
        Set
            Dim previousValue As Contact = Me._Contact.Entity
            ' The same first-assignment rule applies as for Organisation: the setter runs even for
            ' Nothing when nothing is loaded yet.
            If (Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Contact.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Contact.Entity = Nothing
                    previousValue.Farms.Remove(Me)
                End If
                Me._Contact.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Farms.Add(Me)
                    ' Copies the contact's current key. If that Contact is new and unsaved, its
                    ' key may still be 0 here, and LINQ to SQL resolves it through the association
                    ' when changes are submitted.
                    Me._ContactID = value.ContactID
                Else
                    Me._ContactID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Contact")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Must be called before a field is written, so that a listener such as the change tracker can
    ''' capture the original values first.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            ' PropertyChangingEvent is the backing delegate that Visual Basic creates for the
            ' event. It is Nothing when no handler is attached, and then no event is raised.
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            ' Unlike the changing event, this one names the property, and a new args object is
            ' created for each call.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' Runs when a Paddock enters the Paddocks set. It points the Paddock back at this farm so that
    ''' both sides of the Farm_Paddock link match.
    ''' </summary>
    Private Sub attach_Paddocks(ByVal entity As Paddock)
        Me.SendPropertyChanging
        entity.Farm = Me
    End Sub
    
    ''' <summary>
    ''' Runs when a Paddock leaves the set. It clears the Paddock's Farm reference. What that does
    ''' to the Paddock's own key depends on Paddock's Farm setter.
    ''' </summary>
    Private Sub detach_Paddocks(ByVal entity As Paddock)
        Me.SendPropertyChanging
        entity.Farm = CType(Nothing,Farm)
    End Sub
End Class
