' Maps one row of dbo.TestType for LINQ to SQL, with optional links to a lab and a sample type and
' three child collections of LabTest, NAS_TestType and LabTestPrelogged rows. Scalar setters skip
' unchanged values and otherwise notify before and after the write, so a DataContext can track
' edits. The two reference properties copy the parent's key into the nullable LabID or
' SampleTypeID field and move this row between the parents' TestTypes collections, while the raw
' key setters refuse changes once a reference is loaded or assigned. The child collections call
' attach and detach handlers that set or clear each child's TestType, keeping both ends of each
' link consistent.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

<Table(Name:="dbo.TestType")> _
Public Class TestType
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _TestTypeID As Integer
    Private _Code As String
    Private _Name As String
    Private _LabID As System.Nullable(Of Integer)
    Private _SampleTypeID As System.Nullable(Of Integer)
    Private _TestTypeTypeID As Integer
    Private _Active As Boolean
    Private _UpdateVer As System.Data.Linq.Binary
    Private _LabTests As EntitySet(Of LabTest)
    Private _NAS_TestTypes As EntitySet(Of NAS_TestType)
    Private _LabTestPreloggeds As EntitySet(Of LabTestPrelogged)
    Private _Ref_SampleType As System.Data.Linq.EntityRef(Of Ref_SampleType)
    Private _Ref_Lab As System.Data.Linq.EntityRef(Of Ref_Lab)

    Public Sub New()
        ' Each EntitySet gets an attach callback and a detach callback, so adding a LabTest to
        ' LabTests points that LabTest's TestType at this object, and removing it clears that
        ' reference.
        Me._LabTests = New EntitySet(Of LabTest)(AddressOf Me.attach_LabTests, AddressOf Me.detach_LabTests)
        Me._NAS_TestTypes = New EntitySet(Of NAS_TestType)(AddressOf Me.attach_NAS_TestTypes, AddressOf Me.detach_NAS_TestTypes)
        Me._LabTestPreloggeds = New EntitySet(Of LabTestPrelogged)(AddressOf Me.attach_LabTestPreloggeds, AddressOf Me.detach_LabTestPreloggeds)
        Me._Ref_SampleType = New EntityRef(Of Ref_SampleType)
        Me._Ref_Lab = New EntityRef(Of Ref_Lab)
    End Sub

    ''' <summary>
    ''' The key is not database generated, so the caller must set it before inserting, and nothing
    ''' is read back on SubmitChanges.
    ''' </summary>
    <Column(Storage:="_TestTypeID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property TestTypeID() As Integer
        Get
            Return Me._TestTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._TestTypeID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._TestTypeID = value
                Me.SendPropertyChanged("TestTypeID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Columns without an UpdateCheck setting use the LINQ to SQL default of Always. Because this
    ''' class has no IsVersion column, their original values go into the update's WHERE clause, and
    ''' a row changed elsewhere makes SubmitChanges report a concurrency conflict.
    ''' </summary>
    <Column(Storage:="_Code", DbType:="VarChar(10)")> _
    Public Property Code() As String
        Get
            Return Me._Code
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Code, value) = False) Then
                Me.SendPropertyChanging()
                Me._Code = value
                Me.SendPropertyChanged("Code")
            End If
        End Set
    End Property

    <Column(Storage:="_Name", DbType:="VarChar(50)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <Column(Storage:="_LabID", DbType:="Int")> _
    Public Property LabID() As System.Nullable(Of Integer)
        Get
            Return Me._LabID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable Equals treats two empty values as equal but treats an empty value as
            ' different from 0, so moving from no lab to lab 0 counts as a change.
            If (Me._LabID.Equals(value) = False) Then
                ' With Ref_Lab loaded or assigned, the lab can only change through Ref_Lab, so
                ' LabID matches the referenced entity.
                If Me._Ref_Lab.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LabID = value
                Me.SendPropertyChanged("LabID")
            End If
        End Set
    End Property

    <Column(Storage:="_SampleTypeID", DbType:="Int")> _
    Public Property SampleTypeID() As System.Nullable(Of Integer)
        Get
            Return Me._SampleTypeID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._SampleTypeID.Equals(value) = False) Then
                ' Same rule for SampleTypeID: once Ref_SampleType is loaded or assigned, change it
                ' through that property.
                If Me._Ref_SampleType.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._SampleTypeID = value
                Me.SendPropertyChanged("SampleTypeID")
            End If
        End Set
    End Property

    <Column(Storage:="_TestTypeTypeID", DbType:="Int NOT NULL")> _
    Public Property TestTypeTypeID() As Integer
        Get
            Return Me._TestTypeTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._TestTypeTypeID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._TestTypeTypeID = value
                Me.SendPropertyChanged("TestTypeTypeID")
            End If
        End Set
    End Property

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

    ''' <summary>
    ''' This is plain Binary(8) with UpdateCheck.Never. It is not server generated, is not refreshed
    ''' after submits, and takes no part in concurrency checks, so it holds whatever value was
    ''' loaded or assigned.
    ''' </summary>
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

    <Association(Name:="TestType_LabTest", Storage:="_LabTests", ThisKey:="TestTypeID", OtherKey:="TestTypeID")> _
    Public Property LabTests() As EntitySet(Of LabTest)
        Get
            Return Me._LabTests
        End Get
        Set(ByVal value As EntitySet(Of LabTest))
            ' Assign replaces the contents of the existing set rather than the set itself. The
            ' callbacks wired in the constructor therefore stay in place and run for each item
            ' removed and added.
            Me._LabTests.Assign(value)
        End Set
    End Property

    <Association(Name:="TestType_NAS_TestType", Storage:="_NAS_TestTypes", ThisKey:="TestTypeID", OtherKey:="TestTypeID")> _
    Public Property NAS_TestTypes() As EntitySet(Of NAS_TestType)
        Get
            Return Me._NAS_TestTypes
        End Get
        Set(ByVal value As EntitySet(Of NAS_TestType))
            Me._NAS_TestTypes.Assign(value)
        End Set
    End Property

    <Association(Name:="TestType_LabTestPrelogged", Storage:="_LabTestPreloggeds", ThisKey:="TestTypeID", OtherKey:="TestTypeID")> _
    Public Property LabTestPreloggeds() As EntitySet(Of LabTestPrelogged)
        Get
            Return Me._LabTestPreloggeds
        End Get
        Set(ByVal value As EntitySet(Of LabTestPrelogged))
            Me._LabTestPreloggeds.Assign(value)
        End Set
    End Property

    <Association(Name:="Ref_SampleType_TestType", Storage:="_Ref_SampleType", ThisKey:="SampleTypeID", OtherKey:="SampleTypeID", IsForeignKey:=True)> _
    Public Property Ref_SampleType() As Ref_SampleType
        Get
            Return Me._Ref_SampleType.Entity
        End Get
        Set(ByVal value As Ref_SampleType)
            Dim previousValue As Ref_SampleType = Me._Ref_SampleType.Entity
            ' Runs when the referenced sample type differs, or on first assignment to an unloaded
            ' reference even if both sides are Nothing, so assigning Nothing still marks the
            ' reference as assigned.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_SampleType.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    ' Entity is cleared before the removal and set before the addition, so any
                    ' callback that writes this reference back sees the current value and stops
                    ' instead of looping.
                    Me._Ref_SampleType.Entity = Nothing
                    previousValue.TestTypes.Remove(Me)
                End If
                Me._Ref_SampleType.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.TestTypes.Add(Me)
                    ' The key is copied straight into the field, skipping the SampleTypeID guard.
                    ' For example, a Ref_SampleType with SampleTypeID 7 sets _SampleTypeID to 7,
                    ' and assigning Nothing leaves it with no value rather than 0.
                    Me._SampleTypeID = value.SampleTypeID
                Else
                    Me._SampleTypeID = CType(Nothing, System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Ref_SampleType")
            End If
        End Set
    End Property

    <Association(Name:="Ref_Lab_TestType", Storage:="_Ref_Lab", ThisKey:="LabID", OtherKey:="LabID", IsForeignKey:=True)> _
    Public Property Ref_Lab() As Ref_Lab
        Get
            Return Me._Ref_Lab.Entity
        End Get
        Set(ByVal value As Ref_Lab)
            Dim previousValue As Ref_Lab = Me._Ref_Lab.Entity
            ' Follows the same sequence for the lab: leave the old lab's TestTypes, join the new
            ' one's, then copy LabID or clear it to no value.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Lab.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    Me._Ref_Lab.Entity = Nothing
                    previousValue.TestTypes.Remove(Me)
                End If
                Me._Ref_Lab.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.TestTypes.Add(Me)
                    Me._LabID = value.LabID
                Else
                    Me._LabID = CType(Nothing, System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("Ref_Lab")
            End If
        End Set
    End Property

#Region "Notify property changing support"
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Listeners receive one shared argument with an empty name and learn only that this entity is
    ''' about to change. The attach and detach handlers call this before touching a child.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Notify property changed support"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region

#Region "Attachment handlers"
    ''' <summary>
    ''' Runs when an item is added to LabTests. Announcing the change first lets a tracker snapshot
    ''' this entity before the child's back-reference is pointed here.
    ''' </summary>
    Private Sub attach_LabTests(ByVal entity As LabTest)
        Me.SendPropertyChanging()
        entity.TestType = Me
    End Sub

    ''' <summary>
    ''' Runs when an item leaves LabTests and clears the child's TestType, so the child no longer
    ''' refers to this object.
    ''' </summary>
    Private Sub detach_LabTests(ByVal entity As LabTest)
        Me.SendPropertyChanging()
        entity.TestType = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same attach and detach pattern for the NAS_TestTypes set.
    ''' </summary>
    Private Sub attach_NAS_TestTypes(ByVal entity As NAS_TestType)
        Me.SendPropertyChanging()
        entity.TestType = Me
    End Sub

    Private Sub detach_NAS_TestTypes(ByVal entity As NAS_TestType)
        Me.SendPropertyChanging()
        entity.TestType = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same pattern for the LabTestPreloggeds set, the last of the three child
    ''' collections.
    ''' </summary>
    Private Sub attach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
        Me.SendPropertyChanging()
        entity.TestType = Me
    End Sub

    Private Sub detach_LabTestPreloggeds(ByVal entity As LabTestPrelogged)
        Me.SendPropertyChanging()
        entity.TestType = Nothing
    End Sub
#End Region
End Class
