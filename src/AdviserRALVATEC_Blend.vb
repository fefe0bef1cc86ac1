' Maps one row of the dbo.AdviserRALVATEC_Blend table for LINQ to SQL, linking one Adviser to one
' RALVATEC_Blend through two integer foreign keys. Every mapped setter first compares the new
' value with the stored one. Only when the value differs does it raise PropertyChanging before
' writing and PropertyChanged after, which is how a DataContext learns that the object has
' changed. The two association properties keep both ends consistent: they move this object between
' the parents' AdviserRALVATEC_Blends collections and copy the parent's key into the matching ID
' field. Once an association has been loaded or assigned, its raw ID setter refuses new values.
Option Explicit On
Option Strict On
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

<Table(Name:="dbo.AdviserRALVATEC_Blend")> _
Public Class AdviserRALVATEC_Blend
    Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name is reused for every PropertyChanging event,
	''' so listeners learn that something is about to change but not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
    Private _AdviserRALVATEC_BlendID As Integer
	
    Private _AdviserID As Integer
	
    Private _RALVATECBlendID As Integer
	
    Private _DateCreated As Date
	
    Private _DateModified As Date
	
    Private _UpdateVer As Binary
	
    ''' <summary>
    ''' Holds the Adviser parent, while _AdviserID holds the number that is actually written to the
    ''' foreign key column; the association setter keeps the two in step.
    ''' </summary>
    Private _Adviser As EntityRef(Of Adviser)
	
    Private _RALVATEC_Blend As EntityRef(Of RALVATEC_Blend)
	
    ''' <summary>
    ''' Both EntityRef fields are created here because the association getters and setters
    ''' dereference them with no null check.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._Adviser = New EntityRef(Of Adviser)
        Me._RALVATEC_Blend = New EntityRef(Of RALVATEC_Blend)
    End Sub
	
    ''' <summary>
    ''' Identity primary key assigned by the database; AutoSync.OnInsert copies the generated number
    ''' back after insert, so a new object reads 0 until it is submitted.
    ''' </summary>
    <Column(Storage:="_AdviserRALVATEC_BlendID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property AdviserRALVATEC_BlendID() As Integer
        Get
            Return Me._AdviserRALVATEC_BlendID
        End Get
        Set
            If ((Me._AdviserRALVATEC_BlendID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AdviserRALVATEC_BlendID = value
                Me.SendPropertyChanged("AdviserRALVATEC_BlendID")
            End If
        End Set
    End Property
	
    <Column(Storage:="_AdviserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property AdviserID() As Integer
        Get
            Return Me._AdviserID
        End Get
        Set
            If ((Me._AdviserID = value)  _
                        = false) Then
                ' Once the Adviser reference has been loaded or assigned, the key must follow that
                ' entity, so changing the number directly throws and the Adviser property has to
                ' be used instead; setting the same number again never reaches this check.
                If Me._Adviser.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._AdviserID = value
                Me.SendPropertyChanged("AdviserID")
            End If
        End Set
    End Property
	
    <Column(Storage:="_RALVATECBlendID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property RALVATECBlendID() As Integer
        Get
            Return Me._RALVATECBlendID
        End Get
        Set
            If ((Me._RALVATECBlendID = value)  _
                        = false) Then
                ' Same rule as AdviserID: after RALVATEC_Blend is loaded or assigned, the key can
                ' only change through that property.
                If Me._RALVATEC_Blend.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._RALVATECBlendID = value
                Me.SendPropertyChanged("RALVATECBlendID")
            End If
        End Set
    End Property
	
    <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set
            If (Me._DateCreated = value)=false Then
                Me.SendPropertyChanging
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
        Set
            If (Me._DateModified = value)=false Then
                Me.SendPropertyChanging
                Me._DateModified = value
                Me.SendPropertyChanged("DateModified")
            End If
        End Set
    End Property
	
    ''' <summary>
    ''' Rowversion column: IsVersion makes LINQ to SQL compare it to detect conflicting updates,
    ''' which is why every other column uses UpdateCheck.Never, and AutoSync.Always reloads it after
    ''' each insert and update.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Object.Equals copes with Nothing on either side and compares Binary values by their
            ' bytes.
            If Object.Equals(Me._UpdateVer, value)=false Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
	
    <Association(Name:="Adviser_AdviserRALVATEC_Blend", Storage:="_Adviser", ThisKey:="AdviserID", OtherKey:="AdviserID", IsForeignKey:=true)> _
    Public Property Adviser() As Adviser
        Get
            Return Me._Adviser.Entity
        End Get
        Set
            Dim previousValue As Adviser = Me._Adviser.Entity
            ' The second test lets the setter run on a reference that was never loaded or assigned
            ' even when both values are Nothing: on a new object, Adviser = Nothing still marks
            ' the reference as assigned and sets AdviserID to 0.
            If (Object.Equals(previousValue, value)=false OrElse Me._Adviser.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)=false) Then
                    ' The reference is cleared before Remove, so if the removal calls back into
                    ' this setter it finds no previous value and does not try to remove again.
                    Me._Adviser.Entity = Nothing
                    previousValue.AdviserRALVATEC_Blends.Remove(Me)
                End If
                Me._Adviser.Entity = value
                If ((value Is Nothing)=false) Then
                    value.AdviserRALVATEC_Blends.Add(Me)
                    ' Writes the field directly: assigning an Adviser whose AdviserID is 12 makes
                    ' this AdviserID 12, which the AdviserID setter would refuse now that the
                    ' reference is assigned.
                    Me._AdviserID = value.AdviserID
                Else
                    ' CType(Nothing, Integer) is 0, so detaching the parent leaves a key of 0.
                    Me._AdviserID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Adviser")
            End If
        End Set
    End Property
	
    <Association(Name:="RALVATEC_Blend_AdviserRALVATEC_Blend", Storage:="_RALVATEC_Blend", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID", IsForeignKey:=true)> _
    Public Property RALVATEC_Blend() As RALVATEC_Blend
        Get
            Return Me._RALVATEC_Blend.Entity
        End Get
        Set
            Dim previousValue As RALVATEC_Blend = Me._RALVATEC_Blend.Entity
            ' Mirrors the Adviser setter: the old parent loses this row, the new one gains it, and
            ' RALVATECBlendID follows the new parent's key or drops to 0.
            If (Object.Equals(previousValue, value)=false OrElse Me._RALVATEC_Blend.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)=false) Then
                    Me._RALVATEC_Blend.Entity = Nothing
                    previousValue.AdviserRALVATEC_Blends.Remove(Me)
                End If
                Me._RALVATEC_Blend.Entity = value
                If ((value Is Nothing)=false) Then
                    value.AdviserRALVATEC_Blends.Add(Me)
                    Me._RALVATECBlendID = value.RALVATECBlendID
                Else
                    Me._RALVATECBlendID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("RALVATEC_Blend")
            End If
        End Set
    End Property
	
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
    ''' <summary>
    ''' Runs before any field is written, so a listener still sees the old values; Overridable lets
    ''' a subclass add its own handling.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
	
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' PropertyChangedEvent is the hidden delegate field that Visual Basic declares for the
        ' PropertyChanged event; unlike the changing event, each call builds new args that carry
        ' the property name.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
