' Maps each row of the dbo.Ref_CropType table to an object for LINQ to SQL, and exposes the crops
' of each type as an EntitySet. Setters raise PropertyChanging and PropertyChanged only when the
' stored value actually changes. Adding a crop to Ref_Crops or removing one runs the attach and
' detach callbacks, which assign that crop's Ref_CropType property. Ref_Crop's own setter then
' moves the crop between type collections and updates its CropTypeID.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel


<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Ref_CropType")> _
Public Class Ref_CropType
  Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

  ''' <summary>
  ''' This primary key is the value Ref_Crop copies into its CropTypeID when it is linked to this
  ''' type.
  ''' </summary>
  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CropTypeID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
  Public Property CropTypeID() As Integer
    Get
      Return _CropTypeID
    End Get
    Set(ByVal value As Integer)
      If ((_CropTypeID = value) = False) Then
        Me.SendPropertyChanging()
        _CropTypeID = value
        Me.SendPropertyChanged("CropTypeID")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Unlike Ref_Crop.Description, this column allows NULL, so Nothing is a valid stored value.
  ''' </summary>
  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="VarChar(255)")> _
  Public Property Description() As String
    Get
      Return _Description
    End Get
    Set(ByVal value As String)
      If (String.Equals(_Description, value) = False) Then
        Me.SendPropertyChanging()
        _Description = value
        Me.SendPropertyChanged("Description")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AgeUnit", DbType:="VarChar(50)")> _
  Public Property AgeUnit() As String
    Get
      Return _AgeUnit
    End Get
    Set(ByVal value As String)
      If (String.Equals(_AgeUnit, value) = False) Then
        Me.SendPropertyChanging()
        _AgeUnit = value
        Me.SendPropertyChanged("AgeUnit")
      End If
    End Set
  End Property

  <System.Data.Linq.Mapping.ColumnAttribute(Storage:="_YieldUnit", DbType:="Int")> _
  Public Property YieldUnit() As System.Nullable(Of Integer)
    Get
      Return _YieldUnit
    End Get
    Set(ByVal value As System.Nullable(Of Integer))
      ' Nullable Equals treats two empty values as equal and an empty value as different from any
      ' number, so changing from Nothing to 0 still raises the events.
      If (_YieldUnit.Equals(value) = False) Then
        Me.SendPropertyChanging()
        _YieldUnit = value
        Me.SendPropertyChanged("YieldUnit")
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

  ''' <summary>
  ''' This is the inverse of Ref_Crop.Ref_CropType under the same association name, and it matches
  ''' crops whose CropTypeID equals this CropTypeID.
  ''' </summary>
  <System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_CropType_Ref_Crop", Storage:="_Ref_Crops", ThisKey:="CropTypeID", OtherKey:="CropTypeID")> _
  Public Property Ref_Crops() As EntitySet(Of Ref_Crop)
    Get
      Return Me._Ref_Crops
    End Get
    Set(ByVal value As EntitySet(Of Ref_Crop))
      ' Assign copies the given items into the existing set, so the callbacks from the constructor
      ' still fire.
      Me._Ref_Crops.Assign(value)
    End Set
  End Property

  Private _CropTypeID As Integer

  Private _Description As String

  Private _AgeUnit As String

  Private _YieldUnit As System.Nullable(Of Integer)

  Private _UpdateVer As System.Data.Linq.Binary

  Private _Active As Boolean

  Private _Ref_Crops As EntitySet(Of Ref_Crop)

#Region "Notify Change"
  Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
  Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

  Protected Overridable Sub SendPropertyChanging()
    If (Not PropertyChangingEvent Is Nothing) Then
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub

  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
    If (Not PropertyChangedEvent Is Nothing) Then
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub

  ''' <summary>
  ''' One shared instance serves every changing event because it carries only an empty name.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#End Region

  Public Sub New()
    MyBase.New()
    ' The set has to be created here with its callbacks, or Ref_Crops would be Nothing and its
    ' setter would fail.
    Me._Ref_Crops = New EntitySet(Of Ref_Crop)(AddressOf attach_Ref_Crops, AddressOf detach_Ref_Crops)
  End Sub

  ''' <summary>
  ''' Adding a crop here sets that crop's Ref_CropType to this type. Its setter removes the crop
  ''' from any earlier type, then calls Add again, which is harmless because the reference already
  ''' equals this type.
  ''' </summary>
  Private Sub attach_Ref_Crops(ByVal entity As Ref_Crop)
    Me.SendPropertyChanging()
    entity.Ref_CropType = Me
  End Sub

  ''' <summary>
  ''' Removing a crop clears its Ref_CropType, which resets that crop's CropTypeID to 0.
  ''' </summary>
  Private Sub detach_Ref_Crops(ByVal entity As Ref_Crop)
    Me.SendPropertyChanging()
    entity.Ref_CropType = Nothing
  End Sub

End Class
