' Maps one row of dbo.PaddockPlan for LINQ to SQL: a plan holding a text comment and a GUID, tied
' to one Paddock and one SeasonYear through integer foreign keys. Each column setter ignores an
' unchanged value; otherwise it raises PropertyChanging, stores the value and raises
' PropertyChanged, so a DataContext can track edits. The Paddock and SeasonYear association
' setters detach this plan from the old parent's PaddockPlans collection, attach it to the new one
' and copy that parent's key. After either reference is loaded or assigned, its ID property throws
' on any new value, so keys are changed through the entity properties from then on.
Option Explicit On
Option Strict On
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

<Table(Name:="dbo.PaddockPlan")> _
Public Class PaddockPlan
    Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Shared across all instances; passing an empty name tells listeners only that the object is
	''' about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
    Private _PaddockPlanID As Integer
	
    Private _PaddockID As Integer
	
    Private _Comment As String
	
    Private _UniqueRefLocal As Guid
	
    Private _DateCreated As Date
	
    Private _DateModified As Date
	
    Private _UpdateVer As Binary
	
    Private _SeasonYearID As Integer
	
    ''' <summary>
    ''' EntityRef wrappers for the two parents, created in the constructor, which the association
    ''' properties read through .Entity and HasLoadedOrAssignedValue.
    ''' </summary>
    Private _Paddock As EntityRef(Of Paddock)
	
    Private _SeasonYear As EntityRef(Of SeasonYear)
	
    Public Sub New()
        MyBase.New
        Me._Paddock = New EntityRef(Of Paddock)
        Me._SeasonYear = New EntityRef(Of SeasonYear)
    End Sub
	
    ''' <summary>
    ''' Database-generated identity key, copied back only on insert, so it is 0 on an unsaved plan.
    ''' </summary>
    <Column(Storage:="_PaddockPlanID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property PaddockPlanID() As Integer
        Get
            Return Me._PaddockPlanID
        End Get
        Set
            If ((Me._PaddockPlanID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PaddockPlanID = value
                Me.SendPropertyChanged("PaddockPlanID")
            End If
        End Set
    End Property
	
    <Column(Storage:="_PaddockID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property PaddockID() As Integer
        Get
            Return Me._PaddockID
        End Get
        Set
            If ((Me._PaddockID = value)  _
                        = false) Then
                ' Guards the key against drifting from a loaded or assigned Paddock; only a
                ' changed value reaches this test.
                If Me._Paddock.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._PaddockID = value
                Me.SendPropertyChanged("PaddockID")
            End If
        End Set
    End Property
	
    ''' <summary>
    ''' Maps to a non-null text column, so a Nothing comment cannot be stored even though the
    ''' property accepts it.
    ''' </summary>
    <Column(Storage:="_Comment", DbType:="Text NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property Comment() As String
        Get
            Return Me._Comment
        End Get
        Set
            ' String.Equals treats Nothing and an empty string as different, so switching between
            ' them counts as a change and raises both events.
            If (String.Equals(Me._Comment, value)=false) Then
                Me.SendPropertyChanging
                Me._Comment = value
                Me.SendPropertyChanged("Comment")
            End If
        End Set
    End Property
	
    ''' <summary>
    ''' Not database-generated and never set inside this class, so it holds whatever the caller
    ''' assigns.
    ''' </summary>
    <Column(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property UniqueRefLocal() As Guid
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
	
    ''' <summary>
    ''' Plain stored columns: nothing in this class fills or refreshes either date, so the caller
    ''' supplies both values.
    ''' </summary>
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
    ''' Rowversion used as the version column for conflict detection on update and delete;
    ''' AutoSync.Always replaces the value after each insert or update, and Binary values are
    ''' compared by content in the setter.
    ''' </summary>
    <Column(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property UpdateVer() As Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            If Object.Equals(Me._UpdateVer, value)=false Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
	
    <Column(Storage:="_SeasonYearID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property SeasonYearID() As Integer
        Get
            Return Me._SeasonYearID
        End Get
        Set
            If ((Me._SeasonYearID = value)  _
                        = false) Then
                ' Same guard as PaddockID, tied to the SeasonYear reference.
                If Me._SeasonYear.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._SeasonYearID = value
                Me.SendPropertyChanged("SeasonYearID")
            End If
        End Set
    End Property
	
    <Association(Name:="Paddock_PaddockPlan", Storage:="_Paddock", ThisKey:="PaddockID", OtherKey:="PaddockID", IsForeignKey:=true)> _
    Public Property Paddock() As Paddock
        Get
            Return Me._Paddock.Entity
        End Get
        Set
            Dim previousValue As Paddock = Me._Paddock.Entity
            ' Runs when the parent changes or when the reference has never been loaded or
            ' assigned, so assigning Nothing to a new plan still marks the reference assigned and
            ' sets PaddockID to 0.
            If (Object.Equals(previousValue, value)=false OrElse Me._Paddock.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)=false) Then
                    ' Clearing the reference before Remove means any call back into this setter
                    ' during removal sees no previous parent and stops.
                    Me._Paddock.Entity = Nothing
                    previousValue.PaddockPlans.Remove(Me)
                End If
                Me._Paddock.Entity = value
                If ((value Is Nothing)=false) Then
                    value.PaddockPlans.Add(Me)
                    ' Copies the key straight into the field, bypassing the PaddockID setter,
                    ' which would throw now that the reference is assigned; a Paddock with
                    ' PaddockID 7 gives this plan PaddockID 7.
                    Me._PaddockID = value.PaddockID
                Else
                    ' CType(Nothing, Integer) yields 0.
                    Me._PaddockID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Paddock")
            End If
        End Set
    End Property
	
    <Association(Name:="SeasonYear_PaddockPlan", Storage:="_SeasonYear", ThisKey:="SeasonYearID", OtherKey:="SeasonYearID", IsForeignKey:=true)> _
    Public Property SeasonYear() As SeasonYear
        Get
            Return Me._SeasonYear.Entity
        End Get
        Set
            Dim previousValue As SeasonYear = Me._SeasonYear.Entity
            ' Same sequence as Paddock: leave the old SeasonYear's PaddockPlans, join the new
            ' one's, then take its SeasonYearID.
            If (Object.Equals(previousValue, value)=false OrElse Me._SeasonYear.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)=false) Then
                    Me._SeasonYear.Entity = Nothing
                    previousValue.PaddockPlans.Remove(Me)
                End If
                Me._SeasonYear.Entity = value
                If ((value Is Nothing)=false) Then
                    value.PaddockPlans.Add(Me)
                    Me._SeasonYearID = value.SeasonYearID
                Else
                    ' Without a SeasonYear, the key drops to 0.
                    Me._SeasonYearID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("SeasonYear")
            End If
        End Set
    End Property
	
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
    ''' <summary>
    ''' Called by every setter before the backing field changes; Overridable so a derived class can
    ''' extend the notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
	
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' The Nothing check on the event's hidden delegate field skips the allocation of new event
        ' args when no handler is attached.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
