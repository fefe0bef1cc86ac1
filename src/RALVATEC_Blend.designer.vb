Option Strict On
Option Explicit On


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RALVATEC_Blend")>  _
Partial Public Class RALVATEC_Blend
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _RALVATECBlendID As Integer
    
    Private _EnterpriseID As Integer
    
    Private _BlendCode As String
    
    Private _BlendName As String
    
    Private _RALVATECStatusID As String
    
    Private _BlendWarning As String
    
    Private _UpdateVer As Global.System.Data.Linq.Binary
    
    Private _SupplierID As Global.System.Nullable(Of Integer)
    
    Private _Cost As Global.System.Nullable(Of Decimal)
    
    Private _CostUnit As String
    
    Private _RecommendationBlends As Global.System.Data.Linq.EntitySet(Of RecommendationBlend)
    
    Private _RALVATEC_BlendIngredients As Global.System.Data.Linq.EntitySet(Of RALVATEC_BlendIngredient)
    
    Private _RALVATEC_BlendApplicationTypes As Global.System.Data.Linq.EntitySet(Of RALVATEC_BlendApplicationType)
    
    Private _AdviserRALVATEC_Blends As Global.System.Data.Linq.EntitySet(Of AdviserRALVATEC_Blend)
    
    Private _RecommendationBlendActuals As Global.System.Data.Linq.EntitySet(Of RecommendationBlendActual)
    
    Private _Enterprise As Global.System.Data.Linq.EntityRef(Of Enterprise)
    
    Private _RALVATEC_Supplier As Global.System.Data.Linq.EntityRef(Of RALVATEC_Supplier)
    
    Public Sub New()
        MyBase.New
        Me._RecommendationBlends = New Global.System.Data.Linq.EntitySet(Of RecommendationBlend)(AddressOf Me.attach_RecommendationBlends, AddressOf Me.detach_RecommendationBlends)
        Me._RALVATEC_BlendIngredients = New Global.System.Data.Linq.EntitySet(Of RALVATEC_BlendIngredient)(AddressOf Me.attach_RALVATEC_BlendIngredients, AddressOf Me.detach_RALVATEC_BlendIngredients)
        Me._RALVATEC_BlendApplicationTypes = New Global.System.Data.Linq.EntitySet(Of RALVATEC_BlendApplicationType)(AddressOf Me.attach_RALVATEC_BlendApplicationTypes, AddressOf Me.detach_RALVATEC_BlendApplicationTypes)
        Me._AdviserRALVATEC_Blends = New Global.System.Data.Linq.EntitySet(Of AdviserRALVATEC_Blend)(AddressOf Me.attach_AdviserRALVATEC_Blends, AddressOf Me.detach_AdviserRALVATEC_Blends)
        Me._RecommendationBlendActuals = New Global.System.Data.Linq.EntitySet(Of RecommendationBlendActual)(AddressOf Me.attach_RecommendationBlendActuals, AddressOf Me.detach_RecommendationBlendActuals)
        Me._Enterprise = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Enterprise))
        Me._RALVATEC_Supplier = CType(Nothing,Global.System.Data.Linq.EntityRef(Of RALVATEC_Supplier))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECBlendID", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property RALVATECBlendID() As Integer
        Get
            Return Me._RALVATECBlendID
        End Get
        Set
            If ((Me._RALVATECBlendID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RALVATECBlendID = value
                Me.SendPropertyChanged("RALVATECBlendID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EnterpriseID", DbType:="Int NOT NULL")>  _
    Public Property EnterpriseID() As Integer
        Get
            Return Me._EnterpriseID
        End Get
        Set
            If ((Me._EnterpriseID = value)  _
                        = false) Then
                If Me._Enterprise.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._EnterpriseID = value
                Me.SendPropertyChanged("EnterpriseID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BlendCode", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)>  _
    Public Property BlendCode() As String
        Get
            Return Me._BlendCode
        End Get
        Set
            If (String.Equals(Me._BlendCode, value) = false) Then
                Me.SendPropertyChanging
                Me._BlendCode = value
                Me.SendPropertyChanged("BlendCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BlendName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property BlendName() As String
        Get
            Return Me._BlendName
        End Get
        Set
            If (String.Equals(Me._BlendName, value) = false) Then
                Me.SendPropertyChanging
                Me._BlendName = value
                Me.SendPropertyChanged("BlendName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RALVATECStatusID", DbType:="VarChar(5) NOT NULL", CanBeNull:=false)>  _
    Public Property RALVATECStatusID() As String
        Get
            Return Me._RALVATECStatusID
        End Get
        Set
            If (String.Equals(Me._RALVATECStatusID, value) = false) Then
                Me.SendPropertyChanging
                Me._RALVATECStatusID = value
                Me.SendPropertyChanged("RALVATECStatusID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BlendWarning", DbType:="VarChar(8000)")>  _
    Public Property BlendWarning() As String
        Get
            Return Me._BlendWarning
        End Get
        Set
            If (String.Equals(Me._BlendWarning, value) = false) Then
                Me.SendPropertyChanging
                Me._BlendWarning = value
                Me.SendPropertyChanged("BlendWarning")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", DbType:="Binary(8) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property UpdateVer() As Global.System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SupplierID", DbType:="Int")>  _
    Public Property RALVATECSupplierID() As Global.System.Nullable(Of Integer)
        Get
            Return Me._SupplierID
        End Get
        Set
            If (Me._SupplierID.Equals(value) = false) Then
                If Me._RALVATEC_Supplier.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._SupplierID = value
                Me.SendPropertyChanged("RALVATECSupplierID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cost", DbType:="Decimal(18,2)")>  _
    Public Property Cost() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._Cost
        End Get
        Set
            If (Me._Cost.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Cost = value
                Me.SendPropertyChanged("Cost")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CostUnit", DbType:="Varchar(20)")>  _
    Public Property CostUnit() As String
        Get
            Return Me._CostUnit
        End Get
        Set
            If (String.Equals(Me._CostUnit, value) = false) Then
                Me.SendPropertyChanging
                Me._CostUnit = value
                Me.SendPropertyChanged("CostUnit")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RecommendationBlend", Storage:="_RecommendationBlends", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID")>  _
    Public Property RecommendationBlends() As Global.System.Data.Linq.EntitySet(Of RecommendationBlend)
        Get
            Return Me._RecommendationBlends
        End Get
        Set
            Me._RecommendationBlends.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RALVATEC_BlendIngredient", Storage:="_RALVATEC_BlendIngredients", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID")>  _
    Public Property RALVATEC_BlendIngredients() As Global.System.Data.Linq.EntitySet(Of RALVATEC_BlendIngredient)
        Get
            Return Me._RALVATEC_BlendIngredients
        End Get
        Set
            Me._RALVATEC_BlendIngredients.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RALVATEC_BlendApplicationType", Storage:="_RALVATEC_BlendApplicationTypes", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID")>  _
    Public Property RALVATEC_BlendApplicationTypes() As Global.System.Data.Linq.EntitySet(Of RALVATEC_BlendApplicationType)
        Get
            Return Me._RALVATEC_BlendApplicationTypes
        End Get
        Set
            Me._RALVATEC_BlendApplicationTypes.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_AdviserRALVATEC_Blend", Storage:="_AdviserRALVATEC_Blends", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID")>  _
    Public Property AdviserRALVATEC_Blends() As Global.System.Data.Linq.EntitySet(Of AdviserRALVATEC_Blend)
        Get
            Return Me._AdviserRALVATEC_Blends
        End Get
        Set
            Me._AdviserRALVATEC_Blends.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Blend_RecommendationBlendActual", Storage:="_RecommendationBlendActuals", ThisKey:="RALVATECBlendID", OtherKey:="RALVATECBlendID")>  _
    Public Property RecommendationBlendActuals() As Global.System.Data.Linq.EntitySet(Of RecommendationBlendActual)
        Get
            Return Me._RecommendationBlendActuals
        End Get
        Set
            Me._RecommendationBlendActuals.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Enterprise_RALVATEC_Blend", Storage:="_Enterprise", ThisKey:="EnterpriseID", OtherKey:="EnterpriseID", IsForeignKey:=true)>  _
    Public Property Enterprise() As Enterprise
        Get
            Return Me._Enterprise.Entity
        End Get
        Set
            Dim previousValue As Enterprise = Me._Enterprise.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Enterprise.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Enterprise.Entity = Nothing
                    previousValue.RALVATEC_Blends.Remove(Me)
                End If
                Me._Enterprise.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.RALVATEC_Blends.Add(Me)
                    Me._EnterpriseID = value.EnterpriseID
                Else
                    Me._EnterpriseID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Enterprise")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="RALVATEC_Supplier_RALVATEC_Blend", Storage:="_RALVATEC_Supplier", ThisKey:="RALVATECSupplierID", OtherKey:="RALVATECSupplierID", IsForeignKey:=true)>  _
    Public Property RALVATEC_Supplier() As RALVATEC_Supplier
        Get
            Return Me._RALVATEC_Supplier.Entity
        End Get
        Set
            Dim previousValue As RALVATEC_Supplier = Me._RALVATEC_Supplier.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._RALVATEC_Supplier.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._RALVATEC_Supplier.Entity = Nothing
                    previousValue.RALVATEC_Blends.Remove(Me)
                End If
                Me._RALVATEC_Supplier.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.RALVATEC_Blends.Add(Me)
                    Me._SupplierID = value.RALVATECSupplierID
                Else
                    Me._SupplierID = CType(Nothing,Global.System.Nullable(Of Integer))
                End If
                Me.SendPropertyChanged("RALVATEC_Supplier")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_RecommendationBlends(ByVal entity As RecommendationBlend)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = Me
    End Sub
    
    Private Sub detach_RecommendationBlends(ByVal entity As RecommendationBlend)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = CType(Nothing,RALVATEC_Blend)
    End Sub
    
    Private Sub attach_RALVATEC_BlendIngredients(ByVal entity As RALVATEC_BlendIngredient)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = Me
    End Sub
    
    Private Sub detach_RALVATEC_BlendIngredients(ByVal entity As RALVATEC_BlendIngredient)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = CType(Nothing,RALVATEC_Blend)
    End Sub
    
    Private Sub attach_RALVATEC_BlendApplicationTypes(ByVal entity As RALVATEC_BlendApplicationType)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = Me
    End Sub
    
    Private Sub detach_RALVATEC_BlendApplicationTypes(ByVal entity As RALVATEC_BlendApplicationType)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = CType(Nothing,RALVATEC_Blend)
    End Sub
    
    Private Sub attach_AdviserRALVATEC_Blends(ByVal entity As AdviserRALVATEC_Blend)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = Me
    End Sub
    
    Private Sub detach_AdviserRALVATEC_Blends(ByVal entity As AdviserRALVATEC_Blend)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = CType(Nothing,RALVATEC_Blend)
    End Sub
    
    Private Sub attach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = Me
    End Sub
    
    Private Sub detach_RecommendationBlendActuals(ByVal entity As RecommendationBlendActual)
        Me.SendPropertyChanging
        entity.RALVATEC_Blend = CType(Nothing,RALVATEC_Blend)
    End Sub
    
End Class
