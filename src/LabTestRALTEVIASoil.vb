' Maps one row of dbo.LabTestRALTEVIASoil to an object that a LINQ to SQL DataContext can track
' and change. Each column property wraps a private field. Its setter does nothing when the value
' is unchanged; otherwise it raises PropertyChanging, stores the value, then raises
' PropertyChanged, so a tracking context sees every edit. Two EntityRef associations, to LabTest
' and to Ref_RALTEVIASoilTexture, keep their foreign-key fields in step with the assigned objects
' and update the other side of each link. Every column is mapped with UpdateCheck.Never, so
' concurrency checks on update rest on the UpdateVer rowversion column alone.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


''' <summary>
''' One row per lab test in dbo.LabTestRALTEVIASoil. LabTestID is both the primary key and the
''' foreign key to LabTest, so each LabTest has at most one of these rows, held in its single
''' LabTestRALTEVIASoil property.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.LabTestRALTEVIASoil")>  _
Public Class LabTestRALTEVIASoil
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One instance is shared by all rows and reused for every PropertyChanging event. It saves an
    ''' allocation per edit, but it carries no property name, so listeners cannot tell from it which
    ''' property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Primary key and foreign key to LabTest in one field. The LabTest setter writes it directly,
    ''' without raising events and without the check in the LabTestID setter.
    ''' </summary>
    Private _LabTestID As Integer
    
    ''' <summary>
    ''' Each Nullable field maps a column that allows NULL, and Nothing here is written as SQL NULL.
    ''' The mapping does not enforce any order between the two depth values.
    ''' </summary>
    Private _SampleDepthFrom As System.Nullable(Of Double)
    
    Private _SampleDepthTo As System.Nullable(Of Double)
    
    ''' <summary>
    ''' The PU0 group has grazing-use, target and legume columns, which differ from the two PUm
    ''' groups below.
    ''' </summary>
    Private _PU0PastureGrazingUseID As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Maps a VarChar(50) column. Nothing in this class checks length, so a longer string is
    ''' rejected only by the database when changes are submitted.
    ''' </summary>
    Private _PU0PastureGrazingUseOther As String
    
    Private _PU0PastureTargetYield As System.Nullable(Of Double)
    
    Private _PU0PastureTargetDSE As System.Nullable(Of Double)
    
    Private _PU0PastureLegumePercent As System.Nullable(Of Double)
    
    ''' <summary>
    ''' The PUm1 fields have the same six columns as the PUm2 fields further down, in the same
    ''' order. A mapping change to one group usually has a twin in the other.
    ''' </summary>
    Private _PUm1BacreCropID As System.Nullable(Of Integer)
    
    Private _PUm1LupinYield As System.Nullable(Of Double)
    
    Private _PUm1LupinHIID As System.Nullable(Of Integer)
    
    Private _PUm1PastureProduction As System.Nullable(Of Double)
    
    Private _PUm1PastureDSE As System.Nullable(Of Double)
    
    Private _PUm1PastureLegumePercent As System.Nullable(Of Double)
    
    Private _PUm2BacreCropID As System.Nullable(Of Integer)
    
    Private _PUm2LupinYield As System.Nullable(Of Double)
    
    Private _PUm2LupinHIID As System.Nullable(Of Integer)
    
    Private _PUm2PastureProduction As System.Nullable(Of Double)
    
    Private _PUm2PastureDSE As System.Nullable(Of Double)
    
    Private _PUm2PastureLegumePercent As System.Nullable(Of Double)
    
    Private _GravelPercent As System.Nullable(Of Double)
    
    ''' <summary>
    ''' Nullable foreign key to Ref_RALTEVIASoilTexture. It is kept equal to that object's key
    ''' whenever a texture is assigned.
    ''' </summary>
    Private _RALTEVIASoilTextureID As System.Nullable(Of Integer)
    
    Private _SoilColour As String
    
    ''' <summary>
    ''' Neither date is filled in by this class. A row inserted with the default Date value falls
    ''' outside the range of a SQL datetime column and fails on submit.
    ''' </summary>
    Private _DateCreated As Date
    
    Private _DateModified As Date
    
    ''' <summary>
    ''' Holds the database-generated rowversion. It stays Nothing on a new object until the row has
    ''' been inserted and read back.
    ''' </summary>
    Private _UpdateVer As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Holds the deferred reference to the parent LabTest. Its HasLoadedOrAssignedValue flag
    ''' decides whether the LabTestID setter may run.
    ''' </summary>
    Private _LabTest As System.Data.Linq.EntityRef(Of LabTest)
    
    ''' <summary>
    ''' Holds the deferred reference to the texture row. It is the many-to-one side of the texture's
    ''' LabTestRALTEVIASoils collection.
    ''' </summary>
    Private _Ref_RALTEVIASoilTexture As System.Data.Linq.EntityRef(Of Ref_RALTEVIASoilTexture)
    
    ''' <summary>
    ''' The only constructor, and it takes no arguments. Both references start with nothing loaded
    ''' or assigned, so the two key setters work until an association is set or loaded.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._LabTest = New EntityRef(Of LabTest)()
        Me._Ref_RALTEVIASoilTexture = New EntityRef(Of Ref_RALTEVIASoilTexture)()
    End Sub
    
    ''' <summary>
    ''' Primary-key column. Because UpdateCheck is Never, its old value is not added to the WHERE
    ''' clause of an UPDATE; the rowversion column does that job.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LabTestID", DbType:="Int NOT NULL", IsPrimaryKey:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property LabTestID() As Integer
        Get
            Return Me._LabTestID
        End Get
        Set
            ' Assigning the current value is a no-op, so no events fire and the context records no
            ' change.
            If ((Me._LabTestID = value)  _
                        = false) Then
                ' Once the LabTest reference holds a value, changing only the key would split it
                ' from the object. The setter throws instead, so move the row by assigning the
                ' LabTest property.
                If Me._LabTest.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                ' Changing must be raised before the field is written, so a listening change
                ' tracker can capture the original state first.
                Me.SendPropertyChanging
                Me._LabTestID = value
                Me.SendPropertyChanged("LabTestID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Depth column; Nothing maps to NULL.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleDepthFrom", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property SampleDepthFrom() As System.Nullable(Of Double)
        Get
            Return Me._SampleDepthFrom
        End Get
        Set
            ' Nullable Equals treats two Nothings as equal and compares values otherwise. So
            ' Nothing to Nothing, or 2.5 to 2.5, raises no events, while Nothing to 0 counts as a
            ' change.
            If (Me._SampleDepthFrom.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._SampleDepthFrom = value
                Me.SendPropertyChanged("SampleDepthFrom")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SampleDepthTo", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property SampleDepthTo() As System.Nullable(Of Double)
        Get
            Return Me._SampleDepthTo
        End Get
        Set
            If (Me._SampleDepthTo.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._SampleDepthTo = value
                Me.SendPropertyChanged("SampleDepthTo")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PU0PastureGrazingUseID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PU0PastureGrazingUseID() As System.Nullable(Of Integer)
        Get
            Return Me._PU0PastureGrazingUseID
        End Get
        Set
            If (Me._PU0PastureGrazingUseID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PU0PastureGrazingUseID = value
                Me.SendPropertyChanged("PU0PastureGrazingUseID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Free-text companion to PU0PastureGrazingUseID, limited by the column to 50 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PU0PastureGrazingUseOther", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PU0PastureGrazingUseOther() As String
        Get
            Return Me._PU0PastureGrazingUseOther
        End Get
        Set
            ' String.Equals is ordinal and case-sensitive. "Loam" to "loam" counts as a change,
            ' and so does Nothing to an empty string, since the two are not equal.
            If (String.Equals(Me._PU0PastureGrazingUseOther, value) = false) Then
                Me.SendPropertyChanging
                Me._PU0PastureGrazingUseOther = value
                Me.SendPropertyChanged("PU0PastureGrazingUseOther")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PU0PastureTargetYield", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PU0PastureTargetYield() As System.Nullable(Of Double)
        Get
            Return Me._PU0PastureTargetYield
        End Get
        Set
            If (Me._PU0PastureTargetYield.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PU0PastureTargetYield = value
                Me.SendPropertyChanged("PU0PastureTargetYield")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PU0PastureTargetDSE", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PU0PastureTargetDSE() As System.Nullable(Of Double)
        Get
            Return Me._PU0PastureTargetDSE
        End Get
        Set
            If (Me._PU0PastureTargetDSE.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PU0PastureTargetDSE = value
                Me.SendPropertyChanged("PU0PastureTargetDSE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PU0PastureLegumePercent", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PU0PastureLegumePercent() As System.Nullable(Of Double)
        Get
            Return Me._PU0PastureLegumePercent
        End Get
        Set
            If (Me._PU0PastureLegumePercent.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PU0PastureLegumePercent = value
                Me.SendPropertyChanged("PU0PastureLegumePercent")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Plain nullable Int column. No association is declared for it, so no key check applies in its
    ''' setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1BacreCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm1BacreCropID() As System.Nullable(Of Integer)
        Get
            Return Me._PUm1BacreCropID
        End Get
        Set
            If (Me._PUm1BacreCropID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm1BacreCropID = value
                Me.SendPropertyChanged("PUm1BacreCropID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1LupinYield", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm1LupinYield() As System.Nullable(Of Double)
        Get
            Return Me._PUm1LupinYield
        End Get
        Set
            If (Me._PUm1LupinYield.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm1LupinYield = value
                Me.SendPropertyChanged("PUm1LupinYield")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1LupinHIID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm1LupinHIID() As System.Nullable(Of Integer)
        Get
            Return Me._PUm1LupinHIID
        End Get
        Set
            If (Me._PUm1LupinHIID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm1LupinHIID = value
                Me.SendPropertyChanged("PUm1LupinHIID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1PastureProduction", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm1PastureProduction() As System.Nullable(Of Double)
        Get
            Return Me._PUm1PastureProduction
        End Get
        Set
            If (Me._PUm1PastureProduction.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm1PastureProduction = value
                Me.SendPropertyChanged("PUm1PastureProduction")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1PastureDSE", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm1PastureDSE() As System.Nullable(Of Double)
        Get
            Return Me._PUm1PastureDSE
        End Get
        Set
            If (Me._PUm1PastureDSE.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm1PastureDSE = value
                Me.SendPropertyChanged("PUm1PastureDSE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm1PastureLegumePercent", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm1PastureLegumePercent() As System.Nullable(Of Double)
        Get
            Return Me._PUm1PastureLegumePercent
        End Get
        Set
            If (Me._PUm1PastureLegumePercent.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm1PastureLegumePercent = value
                Me.SendPropertyChanged("PUm1PastureLegumePercent")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2BacreCropID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm2BacreCropID() As System.Nullable(Of Integer)
        Get
            Return Me._PUm2BacreCropID
        End Get
        Set
            If (Me._PUm2BacreCropID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm2BacreCropID = value
                Me.SendPropertyChanged("PUm2BacreCropID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2LupinYield", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm2LupinYield() As System.Nullable(Of Double)
        Get
            Return Me._PUm2LupinYield
        End Get
        Set
            If (Me._PUm2LupinYield.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm2LupinYield = value
                Me.SendPropertyChanged("PUm2LupinYield")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2LupinHIID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm2LupinHIID() As System.Nullable(Of Integer)
        Get
            Return Me._PUm2LupinHIID
        End Get
        Set
            If (Me._PUm2LupinHIID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm2LupinHIID = value
                Me.SendPropertyChanged("PUm2LupinHIID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2PastureProduction", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm2PastureProduction() As System.Nullable(Of Double)
        Get
            Return Me._PUm2PastureProduction
        End Get
        Set
            If (Me._PUm2PastureProduction.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm2PastureProduction = value
                Me.SendPropertyChanged("PUm2PastureProduction")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2PastureDSE", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm2PastureDSE() As System.Nullable(Of Double)
        Get
            Return Me._PUm2PastureDSE
        End Get
        Set
            If (Me._PUm2PastureDSE.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm2PastureDSE = value
                Me.SendPropertyChanged("PUm2PastureDSE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUm2PastureLegumePercent", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property PUm2PastureLegumePercent() As System.Nullable(Of Double)
        Get
            Return Me._PUm2PastureLegumePercent
        End Get
        Set
            If (Me._PUm2PastureLegumePercent.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._PUm2PastureLegumePercent = value
                Me.SendPropertyChanged("PUm2PastureLegumePercent")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Plain nullable float. Nothing here limits it to a percentage range.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GravelPercent", DbType:="Float", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property GravelPercent() As System.Nullable(Of Double)
        Get
            Return Me._GravelPercent
        End Get
        Set
            If (Me._GravelPercent.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._GravelPercent = value
                Me.SendPropertyChanged("GravelPercent")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Foreign-key column for the texture association declared below.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALTEVIASoilTextureID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property RALTEVIASoilTextureID() As System.Nullable(Of Integer)
        Get
            Return Me._RALTEVIASoilTextureID
        End Get
        Set
            If (Me._RALTEVIASoilTextureID.Equals(value) = false) Then
                ' Same rule as LabTestID: once Ref_RALTEVIASoilTexture is loaded or assigned,
                ' changing the key directly throws. Assign the texture object instead, and the
                ' key follows.
                If Me._Ref_RALTEVIASoilTexture.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._RALTEVIASoilTextureID = value
                Me.SendPropertyChanged("RALTEVIASoilTextureID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable VarChar(50) column; the same ordinal comparison applies as for the other string
    ''' column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SoilColour", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property SoilColour() As String
        Get
            Return Me._SoilColour
        End Get
        Set
            If (String.Equals(Me._SoilColour, value) = false) Then
                Me.SendPropertyChanging
                Me._SoilColour = value
                Me.SendPropertyChanged("SoilColour")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOT NULL column. Because the type is a plain Date, it can never hold Nothing; an unset value
    ''' is the default Date.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property DateCreated() As Date
        Get
            Return Me._DateCreated
        End Get
        Set
            ' Date equality compares ticks, so two values that differ only in Kind count as equal
            ' and raise no events.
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
    ''' The rowversion column. IsDbGenerated and AutoSync Always make the DataContext read it back
    ''' after each insert and update. IsVersion makes it the concurrency token in UPDATE and DELETE
    ''' statements, so a stale value causes a change conflict on submit. Application code should
    ''' leave it alone.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Object.Equals on two Binary values compares their bytes, so a fresh copy of the same
            ' version raises no events.
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' One-to-one link to the parent LabTest through LabTestID. IsForeignKey marks this side as the
    ''' holder of the key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="LabTest_LabTestRALTEVIASoil", Storage:="_LabTest", ThisKey:="LabTestID", OtherKey:="LabTestID", IsForeignKey:=true)>  _
    Public Property LabTest() As LabTest
        Get
            Return Me._LabTest.Entity
        End Get
        Set
            ' The setter runs when the new object differs, or when nothing has been loaded or
            ' assigned yet. In the second case, assigning Nothing still marks the reference as
            ' assigned and resets the key.
            Dim previousValue As LabTest = Me._LabTest.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._LabTest.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' The link is cleared on this side before the old LabTest is told. If that call
                ' comes back into this setter, it then finds nothing left to detach.
                If (Not (previousValue) Is Nothing) Then
                    Me._LabTest.Entity = Nothing
                    previousValue.LabTestRALTEVIASoil = Nothing
                End If
                ' The reference is stored first, then the new parent's back-reference is set, then
                ' the key is copied. The key goes straight into the field: the LabTestID setter
                ' would throw here, because the reference now has an assigned value.
                Me._LabTest.Entity = value
                If (Not (value) Is Nothing) Then
                    value.LabTestRALTEVIASoil = Me
                    Me._LabTestID = value.LabTestID
                Else
                    ' Nothing converts to 0 for an Integer field, so a detached row keeps key 0
                    ' until another LabTest is assigned.
                    Me._LabTestID = Nothing
                End If
                ' Only the association is reported. No separate PropertyChanged is raised for
                ' LabTestID, although its value may have changed in this call.
                Me.SendPropertyChanged("LabTest")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Many rows of this table can point to one texture. The texture lists them in its
    ''' LabTestRALTEVIASoils collection, which this setter keeps in step.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Ref_RALTEVIASoilTexture_LabTestRALTEVIASoil", Storage:="_Ref_RALTEVIASoilTexture", ThisKey:="RALTEVIASoilTextureID", OtherKey:="RALTEVIASoilTextureID", IsForeignKey:=true)>  _
    Public Property Ref_RALTEVIASoilTexture() As Ref_RALTEVIASoilTexture
        Get
            Return Me._Ref_RALTEVIASoilTexture.Entity
        End Get
        Set
            Dim previousValue As Ref_RALTEVIASoilTexture = Me._Ref_RALTEVIASoilTexture.Entity
            ' Uses reference identity, where the LabTest setter uses Object.Equals. An equal but
            ' separate texture object still counts as a change here.
            If (((previousValue Is value)  _
                        = false)  _
                        OrElse (Me._Ref_RALTEVIASoilTexture.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' Removes this row from the old texture's collection before linking the new one,
                ' so the row is never listed under two textures.
                If (Not (previousValue) Is Nothing) Then
                    Me._Ref_RALTEVIASoilTexture.Entity = Nothing
                    previousValue.LabTestRALTEVIASoils.Remove(Me)
                End If
                Me._Ref_RALTEVIASoilTexture.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Adds this row to the new texture's collection, then copies its key. The
                    ' RALTEVIASoilTextureID field always matches the assigned texture.
                    value.LabTestRALTEVIASoils.Add(Me)
                    Me._RALTEVIASoilTextureID = value.RALTEVIASoilTextureID
                Else
                    ' RALTEVIASoilTextureID is nullable, so clearing the texture stores a real
                    ' null. This differs from LabTestID, where clearing stores 0.
                    Me._RALTEVIASoilTextureID = Nothing
                End If
                ' As with LabTest, only the association name is reported, not
                ' RALTEVIASoilTextureID.
                Me.SendPropertyChanged("Ref_RALTEVIASoilTexture")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Raised before any mapped field changes, always with the shared nameless arguments.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    ''' <summary>
    ''' Raised after a field changes, with that property's name. For the two associations, that is
    ''' the association name rather than the key name.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Every setter calls this just before writing its field. It is Overridable, so a subclass can
    ''' add work before each change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden field behind the event, and it is Nothing when no
        ' handler is attached. In that case nothing is raised.
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Called after each write with the property's name. It builds fresh arguments each time,
    ''' unlike the changing event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
