' Maps one row linking an expediente to a publicacion as an Entity Framework EntityObject, with
' the pair idExpediente plus idPublicacion as its key. Every scalar setter follows the same order:
' ReportPropertyChanging, then StructuralObject.SetValidValue, then ReportPropertyChanged, so the
' object context's change tracker sees the old value before the field moves and the new value
' after it. The ficheros and publicaciones navigation properties hold no fields of their own. Each
' call goes through the RelationshipManager using an association name and a role string, and these
' must match the model's relationship declarations exactly.
Imports System.ComponentModel
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

<Serializable()>
<EdmEntityType(NamespaceName:="OFICINACONCURSOSModel", Name:="expedientepublicaciones")>
<DataContractAttribute(IsReference:=True)>
Public Class expedientepublicaciones
    Inherits EntityObject

    ''' <summary>
    ''' The backing fields are meant to be written only through the property setters, so that every
    ''' change passes through the change notifications; writing them directly would leave the
    ''' tracker unaware of the change.
    ''' </summary>
    Private _idExpediente As Integer
    Private _idPublicacion As Integer
    Private _Codigo As String
    Private _Descripcion As String
    Private _Fecha As DateTime
    ''' <summary>
    ''' This is nullable, so a row may exist with no idFichero, and the factory method leaves it as
    ''' Nothing.
    ''' </summary>
    Private _idFichero As Nullable(Of Integer)
    Private _idUsuario As Integer

    ''' <summary>
    ''' Builds a new instance with every non-nullable scalar set, leaving Codigo and idFichero as
    ''' Nothing. The values go through the public setters, so a Nothing descripcion makes
    ''' SetValidValue throw here rather than later. For example, Createexpedientepublicaciones(5,
    ''' 12, "x", Date.Today, 3) yields an entity whose key is (5, 12).
    ''' </summary>
    Public Shared Function Createexpedientepublicaciones(ByVal idExpediente As Integer, ByVal idPublicacion As Integer, ByVal descripcion As String, ByVal fecha As DateTime, ByVal idUsuario As Integer) As expedientepublicaciones
        Dim e As expedientepublicaciones = New expedientepublicaciones()
        e.idExpediente = idExpediente
        e.idPublicacion = idPublicacion
        e.Descripcion = descripcion
        e.Fecha = fecha
        e.idUsuario = idUsuario
        Return e
    End Function

    ''' <summary>
    ''' idExpediente and idPublicacion together are the entity key, so their setters skip equal values.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property idExpediente() As Integer
        Get
            Return _idExpediente
        End Get
        Set(ByVal value As Integer)
            If (_idExpediente <> value) Then
                ' Changing must be reported before the field is written and Changed after it, so
                ' the tracker can capture the original value first.
                ReportPropertyChanging("idExpediente")
                _idExpediente = StructuralObject.SetValidValue(value, "idExpediente")
                ReportPropertyChanged("idExpediente")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the second half of the composite key and uses the same equality guard, so assigning
    ''' 12 to a row that already holds 12 raises no notifications.
    ''' </summary>
    <EdmScalarProperty(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property idPublicacion() As Integer
        Get
            Return _idPublicacion
        End Get
        Set(ByVal value As Integer)
            If (_idPublicacion <> value) Then
                ReportPropertyChanging("idPublicacion")
                _idPublicacion = StructuralObject.SetValidValue(value, "idPublicacion")
                ReportPropertyChanged("idPublicacion")
            End If
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(ByVal value As String)
            ReportPropertyChanging("Codigo")
            ' Passing True allows Nothing, matching IsNullable:=True on the attribute. There is no
            ' equality guard here, so assigning the same text still reports a change.
            _Codigo = StructuralObject.SetValidValue(value, True, "Codigo")
            ReportPropertyChanged("Codigo")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Descripcion() As String
        Get
            Return _Descripcion
        End Get
        Set(ByVal value As String)
            ReportPropertyChanging("Descripcion")
            ' Passing False makes SetValidValue throw on Nothing, which enforces the model's
            ' non-null rule in memory before any save.
            _Descripcion = StructuralObject.SetValidValue(value, False, "Descripcion")
            ReportPropertyChanged("Descripcion")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Fecha() As DateTime
        Get
            Return _Fecha
        End Get
        Set(ByVal value As DateTime)
            ReportPropertyChanging("Fecha")
            ' DateTime is a value type and can never be Nothing, so this overload takes no
            ' nullability flag.
            _Fecha = StructuralObject.SetValidValue(value, "Fecha")
            ReportPropertyChanged("Fecha")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idFichero() As Nullable(Of Integer)
        Get
            Return _idFichero
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ReportPropertyChanging("idFichero")
            _idFichero = StructuralObject.SetValidValue(value, "idFichero")
            ReportPropertyChanged("idFichero")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property idUsuario() As Integer
        Get
            Return _idUsuario
        End Get
        Set(ByVal value As Integer)
            ReportPropertyChanging("idUsuario")
            _idUsuario = StructuralObject.SetValidValue(value, "idUsuario")
            ReportPropertyChanged("idUsuario")
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore and SoapIgnore keep the related object out of XML and SOAP output, while
    ''' DataMember keeps it in data-contract serialization. Reads and writes go straight to the
    ''' Value of the related reference, so the getter returns whatever that reference currently
    ''' holds.
    ''' </summary>
    <XmlIgnore()>
    <SoapIgnore()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationProperty("OFICINACONCURSOSModel", "FK_expedientepublicaciones_ficheros", "ficheros")>
    Public Property ficheros() As ficheros
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_expedientepublicaciones_ficheros", "ficheros").Value
        End Get
        Set(ByVal value As ficheros)
            DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_expedientepublicaciones_ficheros", "ficheros").Value = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the EntityReference itself for callers that need more than the related object, such
    ''' as loading it. The setter initializes the reference only when the value is not Nothing, so
    ''' assigning Nothing leaves the relationship unchanged. Browsable(False) hides the property
    ''' from designer property grids.
    ''' </summary>
    <Browsable(False)>
    <DataMemberAttribute()>
    Public Property ficherosReference() As EntityReference(Of ficheros)
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_expedientepublicaciones_ficheros", "ficheros")
        End Get
        Set(ByVal value As EntityReference(Of ficheros))
            If (Not value Is Nothing) Then
                DirectCast(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_expedientepublicaciones_ficheros", "ficheros", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uses the same mechanism as ficheros, but through the
    ''' FK_expedientepublicaciones_publicaciones association; the role string names the target end.
    ''' </summary>
    <XmlIgnore()>
    <SoapIgnore()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationProperty("OFICINACONCURSOSModel", "FK_expedientepublicaciones_publicaciones", "publicaciones")>
    Public Property publicaciones() As publicaciones
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_publicaciones", "publicaciones").Value
        End Get
        Set(ByVal value As publicaciones)
            DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_publicaciones", "publicaciones").Value = value
        End Set
    End Property

    ''' <summary>
    ''' As with ficherosReference, a Nothing value is ignored rather than clearing the reference.
    ''' </summary>
    <Browsable(False)>
    <DataMemberAttribute()>
    Public Property publicacionesReference() As EntityReference(Of publicaciones)
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_publicaciones", "publicaciones")
        End Get
        Set(ByVal value As EntityReference(Of publicaciones))
            If (Not value Is Nothing) Then
                DirectCast(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_publicaciones", "publicaciones", value)
            End If
        End Set
    End Property
End Class
