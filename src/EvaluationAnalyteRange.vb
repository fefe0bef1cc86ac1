' Maps one row of dbo.EvaluationAnalyteRange for LINQ to SQL. Each row holds a lower and upper
' level, a status, an optional amount and comments for one analyte within one evaluation. Its
' setters ignore equal values and wrap each store in PropertyChanging and PropertyChanged
' notifications. Three foreign keys, to Evaluation, Ref_Analyte and Ref_AnalyteStatus, each pair
' an integer column with an EntityRef. The association setters keep the reference, the integer and
' the parent's EvaluationAnalyteRanges collection consistent. The attach and detach handlers in
' Ref_AnalyteStatus call back into the Ref_AnalyteStatus property, so the order of steps in these
' setters matters.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.EvaluationAnalyteRange")> _
Public Class EvaluationAnalyteRange
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _EvaluationAnalyteRangeID As Integer
    Private _EvaluationID As Integer
    Private _AnalyteID As Integer
    Private _LowerLevel As Double
    Private _UpperLevel As Double
    Private _AnalyteStatusID As Integer
    Private _ApplyAmount As Double?
    Private _Comments As String
    Private _UpdateVer As Binary
    Private _GraphRangeID As Integer
    ''' <summary>
    ''' The key setters check these references: while a reference has no loaded or assigned entity,
    ''' its integer key can be set directly.
    ''' </summary>
    Private _Evaluation As EntityRef(Of Evaluation)
    Private _Ref_Analyte As EntityRef(Of Ref_Analyte)
    Private _Ref_AnalyteStatus As EntityRef(Of Ref_AnalyteStatus)

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New()
        ' Default EntityRef values start with nothing loaded or assigned, leaving all three key
        ' setters open.
        Me._Evaluation = CType(Nothing, EntityRef(Of Evaluation))
        Me._Ref_Analyte = CType(Nothing, EntityRef(Of Ref_Analyte))
        Me._Ref_AnalyteStatus = CType(Nothing, EntityRef(Of Ref_AnalyteStatus))
    End Sub

    ''' <summary>
    ''' This key is not generated by the database, so the caller must supply a unique value before
    ''' the row is inserted.
    ''' </summary>
    <Column(Storage:="_EvaluationAnalyteRangeID", DbType:="Int NOT NULL", IsPrimaryKey:=True)>
    Public Property EvaluationAnalyteRangeID() As Integer
        Get
            Return Me._EvaluationAnalyteRangeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._EvaluationAnalyteRangeID = value) = False) Then
                Me.SendPropertyChanging()
                Me._EvaluationAnalyteRangeID = value
                Me.SendPropertyChanged("EvaluationAnalyteRangeID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' With no UpdateCheck setting, this and the other columns use the default, so their original
    ''' values join the concurrency check on update. Only Comments and UpdateVer are excluded.
    ''' </summary>
    <Column(Storage:="_EvaluationID", DbType:="Int NOT NULL")>
    Public Property EvaluationID() As Integer
        Get
            Return Me._EvaluationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._EvaluationID = value) = False) Then
                ' Once Evaluation is loaded or assigned, this key can change only through that
                ' property. AnalyteID and AnalyteStatusID follow the same rule with their
                ' references.
                If Me._Evaluation.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._EvaluationID = value
                Me.SendPropertyChanged("EvaluationID")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteID", DbType:="Int NOT NULL")>
    Public Property AnalyteID() As Integer
        Get
            Return Me._AnalyteID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AnalyteID = value) = False) Then
                If Me._Ref_Analyte.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteID = value
                Me.SendPropertyChanged("AnalyteID")
            End If
        End Set
    End Property

    <Column(Storage:="_LowerLevel", DbType:="Float NOT NULL")>
    Public Property LowerLevel() As Double
        Get
            Return Me._LowerLevel
        End Get
        Set(ByVal value As Double)
            ' Compared with =, so a NaN never equals the stored value and always raises both
            ' notifications. UpperLevel behaves the same way.
            If ((Me._LowerLevel = value) = False) Then
                Me.SendPropertyChanging()
                Me._LowerLevel = value
                Me.SendPropertyChanged("LowerLevel")
            End If
        End Set
    End Property

    <Column(Storage:="_UpperLevel", DbType:="Float NOT NULL")>
    Public Property UpperLevel() As Double
        Get
            Return Me._UpperLevel
        End Get
        Set(ByVal value As Double)
            If ((Me._UpperLevel = value) = False) Then
                Me.SendPropertyChanging()
                Me._UpperLevel = value
                Me.SendPropertyChanged("UpperLevel")
            End If
        End Set
    End Property

    <Column(Storage:="_AnalyteStatusID", DbType:="Int NOT NULL")>
    Public Property AnalyteStatusID() As Integer
        Get
            Return Me._AnalyteStatusID
        End Get
        Set(ByVal value As Integer)
            If ((Me._AnalyteStatusID = value) = False) Then
                If Me._Ref_AnalyteStatus.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._AnalyteStatusID = value
                Me.SendPropertyChanged("AnalyteStatusID")
            End If
        End Set
    End Property

    <Column(Storage:="_ApplyAmount", DbType:="Float")>
    Public Property ApplyAmount() As Double?
        Get
            Return Me._ApplyAmount
        End Get
        Set(ByVal value As Double?)
            ' Nullable Equals counts two Nothing values as equal and Nothing against a number as
            ' different, so clearing an already empty amount raises no events.
            If (Me._ApplyAmount.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ApplyAmount = value
                Me.SendPropertyChanged("ApplyAmount")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Comments stays out of the concurrency check; SQL Server cannot compare Text values with =.
    ''' </summary>
    <Column(Storage:="_Comments", DbType:="Text", UpdateCheck:=UpdateCheck.Never)>
    Public Property Comments() As String
        Get
            Return Me._Comments
        End Get
        Set(ByVal value As String)
            ' String.Equals counts Nothing and an empty string as different, so switching between
            ' them raises notifications.
            If (String.Equals(Me._Comments, value) = False) Then
                Me.SendPropertyChanging()
                Me._Comments = value
                Me.SendPropertyChanged("Comments")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This eight-byte column is neither database-generated nor the version member, so whatever
    ''' value is set is written as is and takes no part in the concurrency check.
    ''' </summary>
    <Column(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property UpdateVer() As Binary
        Get
            Return Me._UpdateVer
        End Get
        Set(ByVal value As Binary)
            If (Object.Equals(Me._UpdateVer, value) = False) Then
                Me.SendPropertyChanging()
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' GraphRangeID has no association in this class, so nothing ties its value to another object.
    ''' </summary>
    <Column(Storage:="_GraphRangeID", DbType:="Int NOT NULL")>
    Public Property GraphRangeID() As Integer
        Get
            Return Me._GraphRangeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._GraphRangeID = value) = False) Then
                Me.SendPropertyChanging()
                Me._GraphRangeID = value
                Me.SendPropertyChanged("GraphRangeID")
            End If
        End Set
    End Property

    <Association(Name:="Evaluation_EvaluationAnalyteRange", Storage:="_Evaluation", ThisKey:="EvaluationID", OtherKey:="EvaluationID", IsForeignKey:=True)>
    Public Property Evaluation() As Evaluation
        Get
            Return Me._Evaluation.Entity
        End Get
        Set(ByVal value As Evaluation)
            Dim previousValue As Evaluation = Me._Evaluation.Entity
            ' If the reference has never been loaded or assigned, even Nothing gets through, which
            ' locks the EvaluationID setter from then on.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Evaluation.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Evaluation.Entity = Nothing
                    previousValue.EvaluationAnalyteRanges.Remove(Me)
                End If
                Me._Evaluation.Entity = value
                If ((value Is Nothing) = False) Then
                    value.EvaluationAnalyteRanges.Add(Me)
                    ' The key is copied into the field because the EvaluationID setter would now
                    ' throw; a value of Nothing resets it to 0.
                    Me._EvaluationID = value.EvaluationID
                Else
                    Me._EvaluationID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Evaluation")
            End If
        End Set
    End Property

    <Association(Name:="Ref_Analyte_EvaluationAnalyteRange", Storage:="_Ref_Analyte", ThisKey:="AnalyteID", OtherKey:="AnalyteID", IsForeignKey:=True)>
    Public Property Ref_Analyte() As Ref_Analyte
        Get
            Return Me._Ref_Analyte.Entity
        End Get
        Set(ByVal value As Ref_Analyte)
            Dim previousValue As Ref_Analyte = Me._Ref_Analyte.Entity
            ' Same order as Evaluation: the old parent's collection loses this row after the
            ' reference is cleared, and the new parent's gains it after the reference is stored.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_Analyte.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Ref_Analyte.Entity = Nothing
                    previousValue.EvaluationAnalyteRanges.Remove(Me)
                End If
                Me._Ref_Analyte.Entity = value
                If ((value Is Nothing) = False) Then
                    value.EvaluationAnalyteRanges.Add(Me)
                    Me._AnalyteID = value.AnalyteID
                Else
                    Me._AnalyteID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Ref_Analyte")
            End If
        End Set
    End Property

    <Association(Name:="Ref_AnalyteStatus_EvaluationAnalyteRange", Storage:="_Ref_AnalyteStatus", ThisKey:="AnalyteStatusID", OtherKey:="AnalyteStatusID", IsForeignKey:=True)>
    Public Property Ref_AnalyteStatus() As Ref_AnalyteStatus
        Get
            Return Me._Ref_AnalyteStatus.Entity
        End Get
        Set(ByVal value As Ref_AnalyteStatus)
            ' Moving from status S1 to S2: Entity becomes Nothing, then S1's Remove runs S1's
            ' detach handler, which sets this property to Nothing. That nested call sees an equal,
            ' assigned value and returns. Entity then becomes S2, and S2's Add runs attach, which
            ' sets this property to S2, again a no-op. Swapping either pair of steps would let the
            ' nested call run the whole change again.
            Dim previousValue As Ref_AnalyteStatus = Me._Ref_AnalyteStatus.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Ref_AnalyteStatus.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) = False) Then
                    Me._Ref_AnalyteStatus.Entity = Nothing
                    previousValue.EvaluationAnalyteRanges.Remove(Me)
                End If
                Me._Ref_AnalyteStatus.Entity = value
                If ((value Is Nothing) = False) Then
                    value.EvaluationAnalyteRanges.Add(Me)
                    ' A status with AnalyteStatusID 3 sets _AnalyteStatusID to 3 here directly;
                    ' the AnalyteStatusID setter would now throw.
                    Me._AnalyteStatusID = value.AnalyteStatusID
                Else
                    Me._AnalyteStatusID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Ref_AnalyteStatus")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Overridable, so a subclass can change or suppress the notification; the shared empty args
    ''' carry no property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new args object is built per call so that it carries the changed property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
