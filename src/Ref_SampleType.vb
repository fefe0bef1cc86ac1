' Maps each row of the dbo.Ref_SampleType table to an object for LINQ to SQL, with the related
' test types held in an EntitySet. Scalar setters raise PropertyChanging before a real change and
' PropertyChanged after it, so the change tracker sees every modification. The set's attach and
' detach callbacks keep each TestType's Ref_SampleType pointed at the sample type that holds it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel


<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_SampleType")> _
Public Class Ref_SampleType
  Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

  ''' <summary>
  ''' This primary key is matched against TestType.SampleTypeID by the TestTypes association.
  ''' </summary>
  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleTypeID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
  Public Property SampleTypeID() As Integer
    Get
      Return _SampleTypeID
    End Get
    Set(ByVal value As Integer)
      If ((_SampleTypeID = value) = False) Then
        Me.SendPropertyChanging()
        _SampleTypeID = value
        Me.SendPropertyChanged("SampleTypeID")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(50)")> _
  Public Property Description() As String
    Get
      Return _Description
    End Get
    Set(ByVal value As String)
      ' String.Equals accepts Nothing, and the column allows NULL, so Nothing is a legal value
      ' here.
      If (String.Equals(_Description, value) = False) Then
        Me.SendPropertyChanging()
        _Description = value
        Me.SendPropertyChanged("Description")
      End If
    End Set
  End Property

  ''' <summary>
  ''' UpdateCheck.Never keeps this column out of the concurrency comparison on updates.
  ''' </summary>
  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
  Public Property UpdateVer() As System.Data.Linq.Binary
    Get
      Return _UpdateVer
    End Get
    Set(ByVal value As System.Data.Linq.Binary)
      If (Object.Equals(_UpdateVer, value) = False) Then
        Me.SendPropertyChanging()
        _UpdateVer = value
        Me.SendPropertyChanged("UpdateVer")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Active", DbType:="Bit NOT NULL")> _
  Public Property Active() As Boolean
    Get
      Return _Active
    End Get
    Set(ByVal value As Boolean)
      If ((_Active = value) = False) Then
        Me.SendPropertyChanging()
        _Active = value
        Me.SendPropertyChanged("Active")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_SampleType_TestType", Storage:="_TestTypes", ThisKey:="SampleTypeID", OtherKey:="SampleTypeID")> _
  Public Property TestTypes() As EntitySet(Of TestType)
    Get
      Return Me._TestTypes
    End Get
    Set(ByVal value As EntitySet(Of TestType))
      ' Assign fills the existing set with the given items, keeping the callbacks created in the
      ' constructor.
      Me._TestTypes.Assign(value)
    End Set
  End Property


  Private _SampleTypeID As Integer

  Private _Description As String

  Private _UpdateVer As System.Data.Linq.Binary

  Private _Active As Boolean

  Private _TestTypes As EntitySet(Of TestType)

#Region "Notify Change"
  Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
  Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

  Protected Overridable Sub SendPropertyChanging()
    If (Not PropertyChangingEvent Is Nothing) Then
      ' Handlers receive a shared empty property name rather than the name of the property about
      ' to change.
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub

  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
    If (Not PropertyChangedEvent Is Nothing) Then
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub

  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#End Region

  Public Sub New()
    MyBase.New()
    ' The set has to be created in the constructor, because TestTypes' setter calls Assign on it.
    Me._TestTypes = New EntitySet(Of TestType)(AddressOf attach_TestTypes, AddressOf detach_TestTypes)
  End Sub

  ''' <summary>
  ''' This runs when a test type is added. It raises PropertyChanging on this object first and then
  ''' points the child at this sample type.
  ''' </summary>
  Private Sub attach_TestTypes(ByVal entity As TestType)
    Me.SendPropertyChanging()
    entity.Ref_SampleType = Me
  End Sub

  ''' <summary>
  ''' This runs when a test type is removed, and it clears the child's reference to this sample
  ''' type.
  ''' </summary>
  Private Sub detach_TestTypes(ByVal entity As TestType)
    Me.SendPropertyChanging()
    entity.Ref_SampleType = Nothing
  End Sub

End Class
