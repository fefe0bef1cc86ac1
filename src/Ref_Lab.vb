' Maps one row of the dbo.Ref_Lab table to a LINQ to SQL entity, with each column exposed as a
' property. Every column setter does nothing when the value is unchanged; otherwise it raises
' PropertyChanging before storing and PropertyChanged after, so a DataContext can track changes
' through these two events. Four EntitySet collections hold child rows keyed on LabID, and their
' attach and detach callbacks set or clear each child's Ref_Lab so both ends of the link agree.
' Four EntityRef fields point to Ref_Analyte rows, each paired with a nullable key column.
' Assigning a reference rewrites its key, and once a reference is loaded or assigned, its key can
' no longer be set on its own.
Option Strict Off

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Ref_Lab")> _
Public Class Ref_Lab
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Shared by every instance and reused on each SendPropertyChanging call, so raising the
    ''' changing event allocates nothing. As a result, handlers never get a property name from
    ''' PropertyChanging and must read the name from PropertyChanged.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _LabID As Integer

    Private _Code As String

    Private _LabName As String

    Private _ContactOrganisation As String

    Private _ContactPerson As String

    Private _Address As String

    Private _City As String

    Private _PostCode As String

    Private _State As String

    Private _Country As String

    Private _Phone As String

    Private _Fax As String

    Private _Email As String

    Private _Notes As String

    ''' <summary>
    ''' Filled from a Binary(8) NOT NULL column; the mapping below leaves it out of the update
    ''' conflict check.
    ''' </summary>
    Private _UpdateVer As System.Data.Linq.Binary

    Private _Active As Boolean

    Private _ImportAliasRegEx As String

    ''' <summary>
    ''' Each nullable key below is paired with one EntityRef: SoilTextureIn with _Ref_Analyte2,
    ''' SoilTextureOut with _Ref_Analyte3, SoilColourIn with _Ref_Analyte and SoilColourOut with
    ''' _Ref_Analyte1.
    ''' </summary>
    Private _AnalyteID_SoilTextureIn As System.Nullable(Of Integer)

    Private _AnalyteID_SoilTextureOut As System.Nullable(Of Integer)

    Private _AnalyteID_SoilColourIn As System.Nullable(Of Integer)

    Private _AnalyteID_SoilColourOut As System.Nullable(Of Integer)

    ''' <summary>
    ''' Child collections, each joined on this row's LabID, are built in the constructor with
    ''' callbacks that keep each child's Ref_Lab pointing back here.
    ''' </summary>
    Private _TestTypes As EntitySet(Of TestType)

    Private _Ref_LabCalcAnalytes As EntitySet(Of Ref_LabCalcAnalyte)

    Private _AnalyteSoilColourImports As EntitySet(Of AnalyteSoilColourImport)

    Private _AnalyteSoilTextureImports As EntitySet(Of AnalyteSoilTextureImport)

    ''' <summary>
    ''' The numeric suffixes carry no meaning of their own; the Association attributes on the
    ''' matching properties below tie each field to its key column.
    ''' </summary>
    Private _Ref_Analyte As EntityRef(Of Ref_Analyte)

    Private _Ref_Analyte1 As EntityRef(Of Ref_Analyte)

    Private _Ref_Analyte2 As EntityRef(Of Ref_Analyte)

    Private _Ref_Analyte3 As EntityRef(Of Ref_Analyte)

    ''' <summary>
    ''' Each EntitySet is given its attach and detach callbacks here, so any Add or Remove on a
    ''' collection also updates the child's Ref_Lab.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._TestTypes = New EntitySet(Of TestType)(AddressOf Me.attach_TestTypes, AddressOf Me.detach_TestTypes)
        Me._Ref_LabCalcAnalytes = New EntitySet(Of Ref_LabCalcAnalyte)(AddressOf Me.attach_Ref_LabCalcAnalytes, AddressOf Me.detach_Ref_LabCalcAnalytes)
        Me._AnalyteSoilColourImports = New EntitySet(Of AnalyteSoilColourImport)(AddressOf Me.attach_AnalyteSoilColourImports, AddressOf Me.detach_AnalyteSoilColourImports)
        Me._AnalyteSoilTextureImports = New EntitySet(Of AnalyteSoilTextureImport)(AddressOf Me.attach_AnalyteSoilTextureImports, AddressOf Me.detach_AnalyteSoilTextureImports)
        ' A default EntityRef starts with nothing loaded or assigned, so the key setters below
        ' accept new values until a reference is read or set.
        Me._Ref_Analyte = CType(Nothing, EntityRef(Of Ref_Analyte))
        Me._Ref_Analyte1 = CType(Nothing, EntityRef(Of Ref_Analyte))
        Me._Ref_Analyte2 = CType(Nothing, EntityRef(Of Ref_Analyte))
        Me._Ref_Analyte3 = CType(Nothing, EntityRef(Of Ref_Analyte))
    End Sub

    ''' <summary>
    ''' This column is the primary key, so LINQ to SQL uses this value to find the row when it
    ''' updates or deletes it.
    ''' </summary>
    <Column(Storage:="_LabID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property LabID As Integer
        Get
            Return Me._LabID
        End Get
        Set(ByVal value As Integer)
            ' Integer comparison, so setting the same number again raises no events and does not
            ' mark the entity as changed.
            If (Me._LabID <> value) Then
                Me.SendPropertyChanging()
                Me._LabID = value
                Me.SendPropertyChanged("LabID")
            End If
        End Set
    End Property

    <Column(Storage:="_Code", DbType:="VarChar(10)")> _
    Public Property Code As String
        Get
            Return Me._Code
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals accepts Nothing on either side. Nothing and an empty string
            ' count as different, so switching between them is recorded as a change.
            If (String.Equals(Me._Code, value) = False) Then
                Me.SendPropertyChanging()
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property

    <Column(Storage:="_LabName", DbType:="VarChar(50)")> _
    Public Property LabName As String
        Get
            Return Me._LabName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._LabName, value) = False) Then
                Me.SendPropertyChanging()
                Me._LabName = value
                Me.SendPropertyChanged("LabName")
            End If
        End Set
    End Property

    <Column(Storage:="_ContactOrganisation", DbType:="VarChar(50)")> _
    Public Property ContactOrganisation As String
        Get
            Return Me._ContactOrganisation
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ContactOrganisation, value) = False) Then
                Me.SendPropertyChanging()
                Me._ContactOrganisation = value
                Me.SendPropertyChanged("ContactOrganisation")
            End If
        End Set
    End Property

    <Column(Storage:="_ContactPerson", DbType:="VarChar(50)")> _
    Public Property ContactPerson As String
        Get
            Return Me._ContactPerson
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ContactPerson, value) = False) Then
                Me.SendPropertyChanging()
                Me._ContactPerson = value
                Me.SendPropertyChanged("ContactPerson")
            End If
        End Set
    End Property

    <Column(Storage:="_Address", DbType:="VarChar(255)")> _
    Public Property Address As String
        Get
            Return Me._Address
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Address, value) = False) Then
                Me.SendPropertyChanging()
                Me._Address = value
                Me.SendPropertyChanged("Address")
            End If
        End Set
    End Property

    <Column(Storage:="_City", DbType:="VarChar(50)")> _
    Public Property City As String
        Get
            Return Me._City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._City, value) = False) Then
                Me.SendPropertyChanging()
                Me._City = value
                Me.SendPropertyChanged("City")
            End If
        End Set
    End Property

    <Column(Storage:="_PostCode", DbType:="VarChar(20)")> _
    Public Property PostCode As String
        Get
            Return Me._PostCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PostCode, value) = False) Then
                Me.SendPropertyChanging()
                Me._PostCode = value
                Me.SendPropertyChanged("PostCode")
            End If
        End Set
    End Property

    <Column(Storage:="_State", DbType:="VarChar(20)")> _
    Public Property State As String
        Get
            Return Me._State
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._State, value) = False) Then
                Me.SendPropertyChanging()
                Me._State = value
                Me.SendPropertyChanged("State")
            End If
        End Set
    End Property

    <Column(Storage:="_Country", DbType:="VarChar(50)")> _
    Public Property Country As String
        Get
            Return Me._Country
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Country, value) = False) Then
                Me.SendPropertyChanging()
                Me._Country = value
                Me.SendPropertyChanged("Country")
            End If
        End Set
    End Property

    <Column(Storage:="_Phone", DbType:="VarChar(30)")> _
    Public Property Phone As String
        Get
            Return Me._Phone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Phone, value) = False) Then
                Me.SendPropertyChanging()
                Me._Phone = value
                Me.SendPropertyChanged("Phone")
            End If
        End Set
    End Property

    <Column(Storage:="_Fax", DbType:="VarChar(30)")> _
    Public Property Fax As String
        Get
            Return Me._Fax
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Fax, value) = False) Then
                Me.SendPropertyChanging()
                Me._Fax = value
                Me.SendPropertyChanged("Fax")
            End If
        End Set
    End Property

    <Column(Storage:="_Email", DbType:="VarChar(50)")> _
    Public Property Email As String
        Get
            Return Me._Email
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Email, value) = False) Then
                Me.SendPropertyChanging()
                Me._Email = value
                Me.SendPropertyChanged("Email")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is a Text column with UpdateCheck.Never, so its old value is not compared when an
    ''' update is checked for conflicts with other writers.
    ''' </summary>
    <Column(Storage:="_Notes", DbType:="Text", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Notes As String
        Get
            Return Me._Notes
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Notes, value) = False) Then
                Me.SendPropertyChanging()
                Me._Notes = value
                Me.SendPropertyChanged("Notes")
            End If
        End Set
    End Property

    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Object.Equals handles Nothing on either side before it calls the Binary value's own
            ' Equals.
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")> _
    Public Property Active As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            ' The Bit NOT NULL column maps to a plain Boolean, so there is no null state to
            ' compare here.
            If (Me._Active <> value) Then
                Me.SendPropertyChanging()
                Me._Active = value
                Me.SendPropertyChanged("Active")
            End If
        End Set
    End Property

    <Column(Storage:="_ImportAliasRegEx", DbType:="VarChar(50)")> _
    Public Property ImportAliasRegEx As String
        Get
            Return Me._ImportAliasRegEx
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ImportAliasRegEx, value) = False) Then
                Me.SendPropertyChanging()
                Me._ImportAliasRegEx = value
                Me.SendPropertyChanged("ImportAliasRegEx")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteID_SoilTextureIn", DbType:="Int")> _
    Public Property AnalyteID_SoilTextureIn As System.Nullable(Of Integer)
        Get
            Return Me._AnalyteID_SoilTextureIn
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals treats two empty values as equal and an empty value against 5 as
            ' different. If _Ref_Analyte2 has already been read or assigned, changing the raw key
            ' throws ForeignKeyReferenceAlreadyHasValueException; in that case set Ref_Analyte2
            ' instead, which updates this key itself.
            If (Me._AnalyteID_SoilTextureIn.Equals(value) = False) Then
                If Me._Ref_Analyte2.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteID_SoilTextureIn = value
                Me.SendPropertyChanged("AnalyteID_SoilTextureIn")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteID_SoilTextureOut", DbType:="Int")> _
    Public Property AnalyteID_SoilTextureOut As System.Nullable(Of Integer)
        Get
            Return Me._AnalyteID_SoilTextureOut
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._AnalyteID_SoilTextureOut.Equals(value) = False) Then
                ' Same guard as the texture-in key, here checked against _Ref_Analyte3.
                If Me._Ref_Analyte3.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteID_SoilTextureOut = value
                Me.SendPropertyChanged("AnalyteID_SoilTextureOut")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteID_SoilColourIn", DbType:="Int")> _
    Public Property AnalyteID_SoilColourIn As System.Nullable(Of Integer)
        Get
            Return Me._AnalyteID_SoilColourIn
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._AnalyteID_SoilColourIn.Equals(value) = False) Then
                ' Same guard, checked against _Ref_Analyte.
                If Me._Ref_Analyte.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteID_SoilColourIn = value
                Me.SendPropertyChanged("AnalyteID_SoilColourIn")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteID_SoilColourOut", DbType:="Int")> _
    Public Property AnalyteID_SoilColourOut As System.Nullable(Of Integer)
        Get
            Return Me._AnalyteID_SoilColourOut
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._AnalyteID_SoilColourOut.Equals(value) = False) Then
                ' Same guard, checked against _Ref_Analyte1.
                If Me._Ref_Analyte1.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteID_SoilColourOut = value
                Me.SendPropertyChanged("AnalyteID_SoilColourOut")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both TestTypes and this class join on LabID. The join is declared from this side, and the
    ''' foreign key is held by the child.
    ''' </summary>
    <Association(Name:="Ref_Lab_TestType", Storage:="_TestTypes", ThisKey:="LabID", OtherKey:="LabID")> _
    Public Property TestTypes As EntitySet(Of TestType)
        Get
            Return Me._TestTypes
        End Get
        Set(ByVal value As EntitySet(Of TestType))
            ' Assign replaces the existing set's contents with the items from value rather than
            ' swapping the set object, so the attach and detach callbacks still run for the items
            ' that come and go.
            Me._TestTypes.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' Collection of Ref_LabCalcAnalyte rows whose LabID matches this lab, loaded and changed the
    ''' same way as TestTypes.
    ''' </summary>
    <Association(Name:="Ref_Lab_Ref_LabCalcAnalyte", Storage:="_Ref_LabCalcAnalytes", ThisKey:="LabID", OtherKey:="LabID")> _
    Public Property Ref_LabCalcAnalytes As EntitySet(Of Ref_LabCalcAnalyte)
        Get
            Return Me._Ref_LabCalcAnalytes
        End Get
        Set(ByVal value As EntitySet(Of Ref_LabCalcAnalyte))
            Me._Ref_LabCalcAnalytes.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' Collection of colour import rows for this lab, joined on LabID.
    ''' </summary>
    <Association(Name:="Ref_Lab_AnalyteSoilColourImport", Storage:="_AnalyteSoilColourImports", ThisKey:="LabID", OtherKey:="LabID")> _
    Public Property AnalyteSoilColourImports As EntitySet(Of AnalyteSoilColourImport)
        Get
            Return Me._AnalyteSoilColourImports
        End Get
        Set(ByVal value As EntitySet(Of AnalyteSoilColourImport))
            Me._AnalyteSoilColourImports.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' Collection of texture import rows for this lab, joined on LabID.
    ''' </summary>
    <Association(Name:="Ref_Lab_AnalyteSoilTextureImport", Storage:="_AnalyteSoilTextureImports", ThisKey:="LabID", OtherKey:="LabID")> _
    Public Property AnalyteSoilTextureImports As EntitySet(Of AnalyteSoilTextureImport)
        Get
            Return Me._AnalyteSoilTextureImports
        End Get
        Set(ByVal value As EntitySet(Of AnalyteSoilTextureImport))
            Me._AnalyteSoilTextureImports.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' The Ref_Labs collection on Ref_Analyte holds this reference's other end. ThisKey names
    ''' AnalyteID_SoilColourIn, so assigning an analyte whose AnalyteID is 7 leaves that key at 7,
    ''' and assigning Nothing clears the key.
    ''' </summary>
    <Association(Name:="Ref_Analyte_Ref_Lab", Storage:="_Ref_Analyte", ThisKey:="AnalyteID_SoilColourIn", OtherKey:="AnalyteID", IsForeignKey:=True)> _
    Public Property Ref_Analyte As Ref_Analyte
        Get
            Return Me._Ref_Analyte.Entity
        End Get
        Set(ByVal value As Ref_Analyte)
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
            ' The second test lets the setter run even when the value is unchanged, as long as
            ' nothing has yet been loaded or assigned. That way, a first assignment of Nothing
            ' still marks the reference as assigned.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The reference is emptied before the Remove call, so when the old analyte's
                ' collection is updated, this side no longer points at that analyte.
                If (previousValue Is Nothing) = False Then
                    Me._Ref_Analyte.Entity = Nothing
                    previousValue.Ref_Labs.Remove(Me)
                End If
                Me._Ref_Analyte.Entity = value
                If (value Is Nothing) = False Then
                    ' Adding to the new analyte's Ref_Labs keeps its collection in step with this
                    ' reference.
                    value.Ref_Labs.Add(Me)
                    ' Writes the backing field directly instead of calling the key property. The
                    ' key setter would throw here, because the reference has just been assigned,
                    ' and no separate change event is raised for the key.
                    Me._AnalyteID_SoilColourIn = value.AnalyteID
                Else
                    ' Clearing the reference also clears the key, so the stored column becomes
                    ' NULL on save.
                    Me._AnalyteID_SoilColourIn = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Ref_Analyte")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Works like Ref_Analyte, but uses Ref_Labs1 on the analyte and AnalyteID_SoilColourOut as the
    ''' key.
    ''' </summary>
    <Association(Name:="Ref_Analyte_Ref_Lab1", Storage:="_Ref_Analyte1", ThisKey:="AnalyteID_SoilColourOut", OtherKey:="AnalyteID", IsForeignKey:=True)> _
    Public Property Ref_Analyte1 As Ref_Analyte
        Get
            Return Me._Ref_Analyte1.Entity
        End Get
        Set(ByVal value As Ref_Analyte)
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte1.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Analyte1.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (previousValue Is Nothing) = False Then
                    Me._Ref_Analyte1.Entity = Nothing
                    previousValue.Ref_Labs1.Remove(Me)
                End If
                Me._Ref_Analyte1.Entity = value
                If (value Is Nothing) = False Then
                    value.Ref_Labs1.Add(Me)
                    ' Backing field is set directly for the same reason as in Ref_Analyte: the key
                    ' setter would throw.
                    Me._AnalyteID_SoilColourOut = value.AnalyteID
                Else
                    Me._AnalyteID_SoilColourOut = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Ref_Analyte1")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Works like Ref_Analyte, but uses Ref_Labs2 on the analyte and AnalyteID_SoilTextureIn as the
    ''' key.
    ''' </summary>
    <Association(Name:="Ref_Analyte_Ref_Lab2", Storage:="_Ref_Analyte2", ThisKey:="AnalyteID_SoilTextureIn", OtherKey:="AnalyteID", IsForeignKey:=True)> _
    Public Property Ref_Analyte2 As Ref_Analyte
        Get
            Return Me._Ref_Analyte2.Entity
        End Get
        Set(ByVal value As Ref_Analyte)
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte2.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Analyte2.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (previousValue Is Nothing) = False Then
                    Me._Ref_Analyte2.Entity = Nothing
                    previousValue.Ref_Labs2.Remove(Me)
                End If
                Me._Ref_Analyte2.Entity = value
                If (value Is Nothing) = False Then
                    value.Ref_Labs2.Add(Me)
                    ' Key is kept equal to the assigned analyte's AnalyteID.
                    Me._AnalyteID_SoilTextureIn = value.AnalyteID
                Else
                    Me._AnalyteID_SoilTextureIn = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Ref_Analyte2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Works like Ref_Analyte, but uses Ref_Labs3 on the analyte and AnalyteID_SoilTextureOut as
    ''' the key.
    ''' </summary>
    <Association(Name:="Ref_Analyte_Ref_Lab3", Storage:="_Ref_Analyte3", ThisKey:="AnalyteID_SoilTextureOut", OtherKey:="AnalyteID", IsForeignKey:=True)> _
    Public Property Ref_Analyte3 As Ref_Analyte
        Get
            Return Me._Ref_Analyte3.Entity
        End Get
        Set(ByVal value As Ref_Analyte)
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte3.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Analyte3.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (previousValue Is Nothing) = False Then
                    Me._Ref_Analyte3.Entity = Nothing
                    previousValue.Ref_Labs3.Remove(Me)
                End If
                Me._Ref_Analyte3.Entity = value
                If (value Is Nothing) = False Then
                    value.Ref_Labs3.Add(Me)
                    ' Key is kept equal to the assigned analyte's AnalyteID.
                    Me._AnalyteID_SoilTextureOut = value.AnalyteID
                Else
                    Me._AnalyteID_SoilTextureOut = CType(Nothing, Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Ref_Analyte3")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called before every stored change, including changes to child collections. It checks the
    ''' event's hidden backing field, so nothing is raised when no handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new args object is built for each call because it carries the property name, unlike the
    ''' shared changing args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The TestTypes set calls this when an item is added. It announces the change on this lab
    ''' first, then points the child's Ref_Lab here so both ends of the link agree.
    ''' </summary>
    Private Sub attach_TestTypes(ByVal entity As TestType)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Me
    End Sub

    ''' <summary>
    ''' The TestTypes set calls this when an item is removed. It clears the child's Ref_Lab so the
    ''' child no longer refers to this lab.
    ''' </summary>
    Private Sub detach_TestTypes(ByVal entity As TestType)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Nothing
    End Sub

    ''' <summary>
    ''' Same as attach_TestTypes, for the Ref_LabCalcAnalytes set.
    ''' </summary>
    Private Sub attach_Ref_LabCalcAnalytes(ByVal entity As Ref_LabCalcAnalyte)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Me
    End Sub

    ''' <summary>
    ''' Same as detach_TestTypes, for the Ref_LabCalcAnalytes set.
    ''' </summary>
    Private Sub detach_Ref_LabCalcAnalytes(ByVal entity As Ref_LabCalcAnalyte)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Nothing
    End Sub

    ''' <summary>
    ''' Same as attach_TestTypes, for colour import rows.
    ''' </summary>
    Private Sub attach_AnalyteSoilColourImports(ByVal entity As AnalyteSoilColourImport)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Me
    End Sub

    ''' <summary>
    ''' Same as detach_TestTypes, for colour import rows.
    ''' </summary>
    Private Sub detach_AnalyteSoilColourImports(ByVal entity As AnalyteSoilColourImport)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Nothing
    End Sub

    ''' <summary>
    ''' Same as attach_TestTypes, for texture import rows.
    ''' </summary>
    Private Sub attach_AnalyteSoilTextureImports(ByVal entity As AnalyteSoilTextureImport)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Me
    End Sub

    ''' <summary>
    ''' Same as detach_TestTypes, for texture import rows.
    ''' </summary>
    Private Sub detach_AnalyteSoilTextureImports(ByVal entity As AnalyteSoilTextureImport)
        Me.SendPropertyChanging()
        entity.Ref_Lab = Nothing
    End Sub
End Class
