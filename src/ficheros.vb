' Maps a row holding a binary payload as an Entity Framework EntityObject keyed on idFichero,
' together with an integer Tipo, an optional creation date, a description and a name. Each scalar
' setter reports the change to the tracker before and after writing, and only the key setter skips
' the write when the value is unchanged. The four collection properties expose the other ends of
' associations. expedientepublicaciones mirrors expedientepublicaciones.ficheros, while
' publicaciones and publicaciones1 link to the same entity type through two separate associations
' that share the role name "publicaciones" and differ only in association name.
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

<Serializable()>
<EdmEntityType(NamespaceName:="OFICINACONCURSOSModel", Name:="ficheros")>
<DataContractAttribute(IsReference:=True)>
Public Class ficheros
    Inherits EntityObject

    Private _idFichero As Integer
    ''' <summary>
    ''' This is nullable, so a row may exist with no content bytes at all.
    ''' </summary>
    Private _Fichero As Byte()
    Private _Tipo As Integer
    Private _FechaCreacion As Nullable(Of DateTime)
    Private _Descripcion As String
    Private _NombreFichero As String

    ''' <summary>
    ''' Sets only the key and Tipo, the two non-nullable scalars, leaving Fichero, FechaCreacion,
    ''' Descripcion and NombreFichero as Nothing. For example, Createficheros(7, 1) gives an entity
    ''' with key 7 and no payload.
    ''' </summary>
    Public Shared Function Createficheros(ByVal idFichero As Integer, ByVal tipo As Integer) As ficheros
        Dim e As ficheros = New ficheros()
        e.idFichero = idFichero
        e.Tipo = tipo
        Return e
    End Function

    <EdmScalarProperty(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property idFichero() As Integer
        Get
            Return _idFichero
        End Get
        Set(ByVal value As Integer)
            ' This uses the same equality guard as the key properties of expedientepublicaciones:
            ' reassigning the current id reports nothing.
            If (_idFichero <> value) Then
                ReportPropertyChanging("idFichero")
                _idFichero = StructuralObject.SetValidValue(value, "idFichero")
                ReportPropertyChanged("idFichero")
            End If
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Fichero() As Byte()
        Get
            ' Of the getters in this class, this is the only one that returns its value through
            ' StructuralObject.GetValidValue rather than returning the field directly.
            Return StructuralObject.GetValidValue(_Fichero)
        End Get
        Set(ByVal value As Byte())
            ReportPropertyChanging("Fichero")
            ' Passing True lets Nothing through, which clears the payload.
            _Fichero = StructuralObject.SetValidValue(value, True, "Fichero")
            ReportPropertyChanged("Fichero")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Tipo() As Integer
        Get
            Return _Tipo
        End Get
        Set(ByVal value As Integer)
            ReportPropertyChanging("Tipo")
            ' Tipo is non-nullable in the model, but as an Integer it cannot be Nothing, so no
            ' nullability flag is passed.
            _Tipo = StructuralObject.SetValidValue(value, "Tipo")
            ReportPropertyChanged("Tipo")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property FechaCreacion() As Nullable(Of DateTime)
        Get
            Return _FechaCreacion
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ReportPropertyChanging("FechaCreacion")
            ' The Nullable(Of DateTime) overload accepts Nothing, which matches IsNullable:=True
            ' on the attribute.
            _FechaCreacion = StructuralObject.SetValidValue(value, "FechaCreacion")
            ReportPropertyChanged("FechaCreacion")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Descripcion() As String
        Get
            Return _Descripcion
        End Get
        Set(ByVal value As String)
            ReportPropertyChanging("Descripcion")
            ' Description and file name are both nullable here, unlike Descripcion on
            ' expedientepublicaciones, which rejects Nothing.
            _Descripcion = StructuralObject.SetValidValue(value, True, "Descripcion")
            ReportPropertyChanged("Descripcion")
        End Set
    End Property

    <EdmScalarProperty(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property NombreFichero() As String
        Get
            Return _NombreFichero
        End Get
        Set(ByVal value As String)
            ReportPropertyChanging("NombreFichero")
            _NombreFichero = StructuralObject.SetValidValue(value, True, "NombreFichero")
            ReportPropertyChanged("NombreFichero")
        End Set
    End Property

    ''' <summary>
    ''' This is the inverse end of the association behind expedientepublicaciones.ficheros. Adding
    ''' an item here and setting that item's ficheros are two views of one relationship. The setter
    ''' initializes only a collection that is not Nothing, so assigning Nothing is ignored.
    ''' </summary>
    <XmlIgnore()>
    <SoapIgnore()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationProperty("OFICINACONCURSOSModel", "FK_expedientepublicaciones_ficheros", "expedientepublicaciones")>
    Public Property expedientepublicaciones() As EntityCollection(Of expedientepublicaciones)
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of expedientepublicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_ficheros", "expedientepublicaciones")
        End Get
        Set(ByVal value As EntityCollection(Of expedientepublicaciones))
            If (Not value Is Nothing) Then
                DirectCast(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of expedientepublicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_ficheros", "expedientepublicaciones", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Collection side of FK_modificaciones_ficheros, with the same rule that a Nothing value is
    ''' ignored.
    ''' </summary>
    <XmlIgnore()>
    <SoapIgnore()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationProperty("OFICINACONCURSOSModel", "FK_modificaciones_ficheros", "modificaciones")>
    Public Property modificaciones() As EntityCollection(Of modificaciones)
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_ficheros", "modificaciones")
        End Get
        Set(ByVal value As EntityCollection(Of modificaciones))
            If (Not value Is Nothing) Then
                DirectCast(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_ficheros", "modificaciones", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Collection side of the FK_publicaciones_ficheros_01_HTML association.
    ''' </summary>
    <XmlIgnore()>
    <SoapIgnore()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationProperty("OFICINACONCURSOSModel", "FK_publicaciones_ficheros_01_HTML", "publicaciones")>
    Public Property publicaciones() As EntityCollection(Of publicaciones)
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of publicaciones)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_01_HTML", "publicaciones")
        End Get
        Set(ByVal value As EntityCollection(Of publicaciones))
            If (Not value Is Nothing) Then
                DirectCast(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of publicaciones)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_01_HTML", "publicaciones", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' This has the same element type and role name as publicaciones, and only the association
    ''' string tells the two apart. Copying one getter into the other without changing that string
    ''' would make both properties read the same relationship.
    ''' </summary>
    <XmlIgnore()>
    <SoapIgnore()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationProperty("OFICINACONCURSOSModel", "FK_publicaciones_ficheros_02_Imagen", "publicaciones")>
    Public Property publicaciones1() As EntityCollection(Of publicaciones)
        Get
            Return DirectCast(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of publicaciones)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_02_Imagen", "publicaciones")
        End Get
        Set(ByVal value As EntityCollection(Of publicaciones))
            If (Not value Is Nothing) Then
                DirectCast(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of publicaciones)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_02_Imagen", "publicaciones", value)
            End If
        End Set
    End Property
End Class
