' Maps one row of the dbo.EvaluationModelParameter table to an object for LINQ to SQL. Each column
' property setter compares the incoming value with the stored field and acts only on a real
' change. On a change it raises PropertyChanging before writing and PropertyChanged with the
' property name after, so the change tracker can capture original values and listeners see the
' result. The database generates the identity key and the rowversion, and both are copied back
' into the object. Child AdviserEvaluationModelParameter rows live in an EntitySet whose attach
' and detach callbacks keep each child's back-reference pointing at its parent.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.EvaluationModelParameter")>  _
Public Class EvaluationModelParameter
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance with an empty property name serves every PropertyChanging raise, so
	''' listeners learn that a change is coming but not which member changes.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _EvaluationModelParameterID As Integer
	
	Private _EvaluationModelParameterName As String
	
	Private _NkgCost As Double
	
	Private _PkgCost As Double
	
	Private _KkgCost As Double
	
	Private _Price As Double
	
	Private _InterestRate As Double
	
	Private _LoanMonths As Double
	
	Private _OverheadCosts As Double
	
	Private _SummerRain As Boolean
	
	Private _UniqueRefLocal As System.Guid
	
	Private _DateCreated As Date
	
	Private _DateModified As Date
	
	Private _UpdateVer As Binary
	
	Private _GrainGradeID As System.Nullable(Of Integer)
	
	Private _AdviserEvaluationModelParameters As EntitySet(Of AdviserEvaluationModelParameter)
	
   Public Sub New()
       MyBase.New
       ' The set is built with attach and detach delegates, so adding a child to it or removing
       ' one from it runs the callbacks at the bottom of the class. The property setter's Assign
       ' relies on this instance already existing.
       Me._AdviserEvaluationModelParameters = New EntitySet(Of AdviserEvaluationModelParameter)(AddressOf Me.attach_AdviserEvaluationModelParameters, AddressOf Me.detach_AdviserEvaluationModelParameters)
   End Sub
	
	''' <summary>
	''' This is the identity primary key. Because IsDbGenerated is set, the value is not sent on
	''' insert, and AutoSync.OnInsert copies the generated value back into the field afterwards.
	''' </summary>
	<Column(Storage:="_EvaluationModelParameterID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property EvaluationModelParameterID() As Integer
		Get
			Return Me._EvaluationModelParameterID
		End Get
		Set
			' The compare-before-notify pattern repeats in every setter: assigning the value
			' already held raises no events, so the row is not marked dirty.
			If ((Me._EvaluationModelParameterID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._EvaluationModelParameterID = value
				Me.SendPropertyChanged("EvaluationModelParameterID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter accepts any string, including Nothing. The NOT NULL and 50-character limits come
	''' from the mapping and the database when changes are submitted, not from this code.
	''' </summary>
	<Column(Storage:="_EvaluationModelParameterName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property EvaluationModelParameterName() As String
		Get
			Return Me._EvaluationModelParameterName
		End Get
		Set
			' The shared String.Equals handles Nothing on either side, so Nothing replaced by
			' Nothing counts as no change, while Nothing replaced by an empty string counts as a
			' change.
			If (String.Equals(Me._EvaluationModelParameterName, value) = false) Then
				Me.SendPropertyChanging
				Me._EvaluationModelParameterName = value
				Me.SendPropertyChanged("EvaluationModelParameterName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Every column uses UpdateCheck.Never, so updates do not compare original column values.
	''' Concurrency rests only on the UpdateVer version column.
	''' </summary>
	<Column(Storage:="_NkgCost", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property NkgCost() As Double
		Get
			Return Me._NkgCost
		End Get
		Set
			' Double equality is false for NaN against NaN, so assigning NaN while NaN is already
			' held raises both events on every assignment.
			If ((Me._NkgCost = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._NkgCost = value
				Me.SendPropertyChanged("NkgCost")
			End If
		End Set
	End Property
	
	<Column(Storage:="_PkgCost", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property PkgCost() As Double
		Get
			Return Me._PkgCost
		End Get
		Set
			If ((Me._PkgCost = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._PkgCost = value
				Me.SendPropertyChanged("PkgCost")
			End If
		End Set
	End Property
	
	<Column(Storage:="_KkgCost", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property KkgCost() As Double
		Get
			Return Me._KkgCost
		End Get
		Set
			If ((Me._KkgCost = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._KkgCost = value
				Me.SendPropertyChanged("KkgCost")
			End If
		End Set
	End Property
	
	<Column(Storage:="_Price", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property Price() As Double
		Get
			Return Me._Price
		End Get
		Set
			If ((Me._Price = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Price = value
				Me.SendPropertyChanged("Price")
			End If
		End Set
	End Property
	
	<Column(Storage:="_InterestRate", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property InterestRate() As Double
		Get
			Return Me._InterestRate
		End Get
		Set
			If ((Me._InterestRate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._InterestRate = value
				Me.SendPropertyChanged("InterestRate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_LoanMonths", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property LoanMonths() As Double
		Get
			Return Me._LoanMonths
		End Get
		Set
			If ((Me._LoanMonths = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._LoanMonths = value
				Me.SendPropertyChanged("LoanMonths")
			End If
		End Set
	End Property
	
	<Column(Storage:="_OverheadCosts", DbType:="Float NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property OverheadCosts() As Double
		Get
			Return Me._OverheadCosts
		End Get
		Set
			If ((Me._OverheadCosts = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._OverheadCosts = value
				Me.SendPropertyChanged("OverheadCosts")
			End If
		End Set
	End Property
	
	<Column(Storage:="_SummerRain", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SummerRain() As Boolean
		Get
			Return Me._SummerRain
		End Get
		Set
			If ((Me._SummerRain = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SummerRain = value
				Me.SendPropertyChanged("SummerRain")
			End If
		End Set
	End Property
			
       ''' <summary>
       ''' Guid equality compares the value, so assigning an identical Guid from another source
       ''' raises no events.
       ''' </summary>
       <Column(Storage:="_UniqueRefLocal", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>
       Public Property UniqueRefLocal() As System.Guid
           Get
               Return Me._UniqueRefLocal
           End Get
           Set(ByVal value As System.Guid)
               If ((Me._UniqueRefLocal = value) = False) Then
                   Me.SendPropertyChanging()
                   Me._UniqueRefLocal = value
                   Me.SendPropertyChanged("UniqueRefLocal")
               End If
           End Set
       End Property

       ''' <summary>
       ''' Nothing in this class stamps DateCreated or DateModified, so callers must set them before
       ''' saving.
       ''' </summary>
       <Column(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Column(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
       ''' This rowversion is generated by the database on each insert and update. AutoSync.Always
       ''' reads it back after both. IsVersion makes it the concurrency token, so an update fails
       ''' with a change conflict if the stored version no longer matches the one held here.
       ''' </summary>
       <Column(Storage:="_UpdateVer", CanBeNull:=false, AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never, IsVersion:=true)>
       Public Property UpdateVer() As Binary
           Get
               Return Me._UpdateVer
           End Get
           Set(ByVal value As Binary)
               ' Object.Equals handles Nothing on either side before calling Binary's own
               ' equality, so a fresh object with no version yet compares safely.
               If (Object.Equals(Me._UpdateVer, value) = False) Then
                   Me.SendPropertyChanging()
                   Me._UpdateVer = value
                   Me.SendPropertyChanged("UpdateVer")
               End If
           End Set
       End Property

       ''' <summary>
       ''' This is a nullable Int column, and an empty Nullable maps to SQL NULL.
       ''' </summary>
       <Column(Storage:="_GrainGradeID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>
       Public Property GrainGradeID() As System.Nullable(Of Integer)
           Get
               Return Me._GrainGradeID
           End Get
           Set(ByVal value As System.Nullable(Of Integer))
               ' Nullable.Equals treats two empty values as equal. For example, changing Nothing
               ' to 3 raises both events, while changing Nothing to Nothing raises neither.
               If (Me._GrainGradeID.Equals(value) = False) Then
                   Me.SendPropertyChanging()
                   Me._GrainGradeID = value
                   Me.SendPropertyChanged("GrainGradeID")
               End If
           End Set
       End Property
	
       ''' <summary>
       ''' This is a one-to-many association: a child belongs here when its
       ''' EvaluationModelParameterID matches this row's key.
       ''' </summary>
       <Association(Name:="EvaluationModelParameter_AdviserEvaluationModelParameter", Storage:="_AdviserEvaluationModelParameters", ThisKey:="EvaluationModelParameterID", OtherKey:="EvaluationModelParameterID")>
       Public Property AdviserEvaluationModelParameters() As EntitySet(Of AdviserEvaluationModelParameter)
           Get
               Return Me._AdviserEvaluationModelParameters
           End Get
           Set(ByVal value As EntitySet(Of AdviserEvaluationModelParameter))
               ' Assign replaces the contents of the existing set rather than its reference. Added
               ' and removed items therefore pass through the attach and detach callbacks, and the
               ' tracked collection stays the same instance.
               Me._AdviserEvaluationModelParameters.Assign(value)
           End Set
       End Property

       Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' This is called before a field is overwritten so the tracker can snapshot the old values. The
	''' Nothing check skips the raise when no handler is subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing event, each call here allocates new arguments that carry the specific
	''' property name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
       ''' <summary>
       ''' The EntitySet calls this when a child is added. It raises the parent's changing
       ''' notification, then points the child's EvaluationModelParameter at this instance so both
       ''' sides of the association agree.
       ''' </summary>
       Private Sub attach_AdviserEvaluationModelParameters(ByVal entity As AdviserEvaluationModelParameter)
           Me.SendPropertyChanging
           entity.EvaluationModelParameter = Me
       End Sub
	
       ''' <summary>
       ''' The EntitySet calls this when a child is removed. It clears the child's back-reference,
       ''' leaving the child unattached to any parent in memory.
       ''' </summary>
       Private Sub detach_AdviserEvaluationModelParameters(ByVal entity As AdviserEvaluationModelParameter)
           Me.SendPropertyChanging
           entity.EvaluationModelParameter = Nothing
       End Sub
   End Class
