' Maps one row of dbo.LabTestAnalyte for LINQ to SQL. Each row links a lab test to an analyte and
' holds a text result, a numeric result, or both. Each column setter does nothing when the value
' is unchanged; otherwise it raises PropertyChanging before the write and PropertyChanged after
' it, so a DataContext can snapshot original values and track edits. The two integer foreign keys
' share state with their association properties. Setting an association copies the parent's key
' into the integer field and keeps the parent's LabTestAnalytes collection in step, while the raw
' key setters refuse changes once an association is loaded or assigned.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel
<Table(Name:="dbo.LabTestAnalyte")> _
Public Class LabTestAnalyte
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _LabTestAnalyteID As Integer
    Private _LabTestID As Integer
    Private _AnalyteID As Integer
    Private _ResultText As String
    Private _ResultValue As System.Nullable(Of Double)
    Private _DateCreated As Date
    Private _DateModified As Date
    Private _UpdateVer As System.Data.Linq.Binary
    Private _LabTest As System.Data.Linq.EntityRef(Of LabTest)
    Private _Ref_Analyte As System.Data.Linq.EntityRef(Of Ref_Analyte)

    ''' <summary>
    ''' Each EntityRef starts empty, so HasLoadedOrAssignedValue stays False until the reference is
    ''' lazily loaded or explicitly set; the key setters and association setters below both depend
    ''' on that flag.
    ''' </summary>
    Public Sub New()
        Me._LabTest = New EntityRef(Of LabTest)
        Me._Ref_Analyte = New EntityRef(Of Ref_Analyte)
    End Sub

    ''' <summary>
    ''' IsDbGenerated with AutoSync.OnInsert makes SubmitChanges read the identity back after the
    ''' insert, so a new row's ID changes from 0 to the server-assigned value.
    ''' </summary>
    <Column(Storage:="_LabTestAnalyteID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property LabTestAnalyteID() As Integer
        Get
            Return Me._LabTestAnalyteID
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current value raises no events, so re-setting 5 to 5 leaves the entity
            ' unmodified in the change tracker.
            If ((Me._LabTestAnalyteID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._LabTestAnalyteID = value
                Me.SendPropertyChanged("LabTestAnalyteID")
            End If
        End Set
    End Property

    <Column(Storage:="_LabTestID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property LabTestID() As Integer
        Get
            Return Me._LabTestID
        End Get
        Set(ByVal value As Integer)
            If ((Me._LabTestID = value) _
                        = False) Then
                ' Once the LabTest reference is loaded or assigned, the key can only change
                ' through the LabTest property, which keeps the integer and the referenced entity
                ' in agreement.
                If Me._LabTest.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._LabTestID = value
                Me.SendPropertyChanged("LabTestID")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property AnalyteID() As Integer
        Get
            Return Me._AnalyteID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AnalyteID = value) _
                        = False) Then
                ' Same rule as LabTestID: with Ref_Analyte loaded or assigned, change the analyte
                ' through that property so AnalyteID matches it.
                If Me._Ref_Analyte.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteID = value
                Me.SendPropertyChanged("AnalyteID")
            End If
        End Set
    End Property

    <Column(Storage:="_ResultText", DbType:="VarChar(100)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property ResultText() As String
        Get
            Return Me._ResultText
        End Get
        Set(ByVal value As String)
            ' String.Equals accepts Nothing on either side, so Nothing to Nothing is a no-op while
            ' Nothing to an empty string counts as a change.
            If (String.Equals(Me._ResultText, value) = False) Then
                Me.SendPropertyChanging()
                Me._ResultText = value
                Me.SendPropertyChanged("ResultText")
            End If
        End Set
    End Property

    <Column(Storage:="_ResultValue", DbType:="Float", UpdateCheck:=UpdateCheck.Never)> _
    Public Property ResultValue() As System.Nullable(Of Double)
        Get
            Return Me._ResultValue
        End Get
        Set(ByVal value As System.Nullable(Of Double))
            ' Nullable Equals treats two empty values as equal, so clearing an already empty
            ' result raises no events.
            If (Me._ResultValue.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ResultValue = value
                Me.SendPropertyChanged("ResultValue")
            End If
        End Set
    End Property

    <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set(ByVal value As Date)
            If ((Me._DateCreated = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DateCreated = value
                Me.SendPropertyChanged("DateCreated")
            End If
        End Set
    End Property

    <Column(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateModified() As Date
        Get
            Return Me._DateModified
        End Get
        Set(ByVal value As Date)
            If ((Me._DateModified = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property

    ''' <summary>
    ''' AutoSync.Always re-reads the row version after every insert and update, and IsVersion makes
    ''' LINQ to SQL compare this column alone for optimistic concurrency, which is why the other
    ''' columns use UpdateCheck.Never.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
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

    <Association(Name:="LabTest_LabTestAnalyte", Storage:="_LabTest", ThisKey:="LabTestID", OtherKey:="LabTestID", IsForeignKey:=True)> _
    Public Property LabTest() As LabTest
        Get
            Return Me._LabTest.Entity
        End Get
        Set(ByVal value As LabTest)
            Dim previousValue As LabTest = Me._LabTest.Entity
            ' The second condition lets the first assignment to an unloaded reference run even
            ' when both sides are Nothing, so assigning Nothing still marks the reference as
            ' assigned and zeroes the key.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._LabTest.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    ' Entity is cleared before leaving the old parent's collection and set before
                    ' joining the new one, so any callback that writes this reference back finds
                    ' it already current and returns without re-entering.
                    Me._LabTest.Entity = Nothing
                    previousValue.LabTestAnalytes.Remove(Me)
                End If
                Me._LabTest.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.LabTestAnalytes.Add(Me)
                    ' The key is written to the field directly, bypassing the LabTestID guard. For
                    ' example, assigning a LabTest whose LabTestID is 42 sets _LabTestID to 42,
                    ' and assigning Nothing resets it to 0. Only "LabTest" is announced as
                    ' changed.
                    Me._LabTestID = value.LabTestID
                Else
                    Me._LabTestID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("LabTest")
            End If
        End Set
    End Property

    <Association(Name:="Ref_Analyte_LabTestAnalyte", Storage:="_Ref_Analyte", ThisKey:="AnalyteID", OtherKey:="AnalyteID", IsForeignKey:=True)> _
    Public Property Ref_Analyte() As Ref_Analyte
        Get
            Return Me._Ref_Analyte.Entity
        End Get
        Set(ByVal value As Ref_Analyte)
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
            ' Follows the same sequence as LabTest: leave the old analyte's collection, join the
            ' new one's, then copy AnalyteID, or 0 for Nothing.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                            = False) Then
                    Me._Ref_Analyte.Entity = Nothing
                    previousValue.LabTestAnalytes.Remove(Me)
                End If
                Me._Ref_Analyte.Entity = value
                If ((value Is Nothing) _
                            = False) Then
                    value.LabTestAnalytes.Add(Me)
                    Me._AnalyteID = value.AnalyteID
                Else
                    Me._AnalyteID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Ref_Analyte")
            End If
        End Set
    End Property

#Region "Notify property changing support"
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Sends one shared argument object with an empty property name, signalling that the entity as
    ''' a whole is about to change. Nothing is raised when there are no subscribers.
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

    ''' <summary>
    ''' A new argument object carrying the property name is built on each call, but only when
    ''' someone is subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region
End Class
