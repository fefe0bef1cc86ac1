''' <summary>
''' Maps one row of the dbo.DBVersion table for LINQ to SQL, with one private storage field per
''' column. Each property setter does nothing when the new value equals the stored one. Otherwise it
''' raises PropertyChanging, writes the field, then raises PropertyChanged with the property's name,
''' so a change tracker can record the old state before the edit. All columns are excluded from
''' update checks. Concurrency instead rests on the database-generated UpdateVer rowversion, which
''' LINQ to SQL reads back after each insert and update.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DBVersion")>  _
Public Class DBVersion
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared args object with an empty property name is reused for every changing
	''' notification, so raising it allocates nothing, but a subscriber learns only that some
	''' property is about to change, not which one.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
    Private _DBVersionID As Integer
	
    Private _Version As Integer
	
    Private _LastUpdateScript As Date
	
    Private _DateCreated As Date
	
    Private _DateModified As Date
	
    Private _UpdateVer As System.Data.Linq.Binary
	
    Private _LastUpdateReferenceData As Date
	
    Private _IDSeriesFrom As Global.System.Nullable(Of Integer)
	
    Private _IDSeriesTo As Global.System.Nullable(Of Integer)
	
    Public Sub New()
        MyBase.New
    End Sub
	
    ''' <summary>
    ''' Primary key. Because this and every other column has UpdateCheck.Never, no column value is
    ''' compared in the WHERE clause of an update, which leaves the UpdateVer rowversion as the only
    ''' conflict check.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DBVersionID", DbType:="Int NOT NULL", IsPrimaryKey:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property DBVersionID() As Integer
        Get
            Return Me._DBVersionID
        End Get
        Set
            ' Assigning the value already held raises no events, so the object is not reported as
            ' changed; for example, setting 3 when the field holds 3 skips both notifications.
            If ((Me._DBVersionID = value)  _
                        = false) Then
                ' The changing event must fire before the field is written so that a listener can
                ' still see the old value.
                Me.SendPropertyChanging
                Me._DBVersionID = value
                Me.SendPropertyChanged("DBVersionID")
            End If
        End Set
    End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Version() As Integer
        Get
            Return Me._Version
        End Get
        Set
            If ((Me._Version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Version = value
                Me.SendPropertyChanged("Version")
            End If
        End Set
    End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastUpdateScript", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property LastUpdateScript() As Date
        Get
            Return Me._LastUpdateScript
        End Get
        Set
            ' Date equality compares ticks only, so a value that differs only in its Kind counts
            ' as equal and raises no events.
            If ((Me._LastUpdateScript = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LastUpdateScript = value
                Me.SendPropertyChanged("LastUpdateScript")
            End If
        End Set
    End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateCreated", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateModified", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
    ''' A rowversion written by the database. IsDbGenerated keeps it out of inserts and updates,
    ''' IsVersion makes it the concurrency token, and AutoSync Always reloads it after every insert
    ''' and update.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UpdateVer", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property UpdateVer() As System.Data.Linq.Binary
        Get
            Return Me._UpdateVer
        End Get
        Set
            ' Object.Equals treats two Nothing values as equal and otherwise uses Binary's own
            ' Equals, so assigning Nothing over Nothing raises no events.
            If (Object.Equals(Me._UpdateVer, value) = false) Then
                Me.SendPropertyChanging
                Me._UpdateVer = value
                Me.SendPropertyChanged("UpdateVer")
            End If
        End Set
    End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LastUpdateReferenceData", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property LastUpdateReferenceData() As Date
        Get
            Return Me._LastUpdateReferenceData
        End Get
        Set
            If ((Me._LastUpdateReferenceData = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LastUpdateReferenceData = value
                Me.SendPropertyChanged("LastUpdateReferenceData")
            End If
        End Set
    End Property
	
    ''' <summary>
    ''' Unlike the other columns, this one allows NULL, so the field is a Nullable(Of Integer).
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IDSeriesFrom", DbType:="Int", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property IDSeriesFrom() As Global.System.Nullable(Of Integer)
        Get
            Return Me._IDSeriesFrom
        End Get
        Set
            ' Nullable Equals is true when both sides are Nothing, so Nothing to Nothing stays
            ' silent, while Nothing to 5 or 5 to 7 raises both events.
            If (_IDSeriesFrom.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._IDSeriesFrom = value
                Me.SendPropertyChanged("IDSeriesFrom")
            End If
        End Set
    End Property
	
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IDSeriesTo", DbType:="Int", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property IDSeriesTo() As Global.System.Nullable(Of Integer)
        Get
            Return Me._IDSeriesTo
        End Get
        Set
            If (_IDSeriesTo.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._IDSeriesTo = value
                Me.SendPropertyChanged("IDSeriesTo")
            End If
        End Set
    End Property
	
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
    ''' <summary>
    ''' Overridable so a derived type can add behaviour. It raises the event only when a handler is
    ''' attached, passing the shared empty-name args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
	
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' Unlike the changing event, each call builds new args that carry the property's name, so
        ' handlers can tell which property changed.
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
