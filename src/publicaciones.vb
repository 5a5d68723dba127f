' Defines the publicaciones entity of an Entity Framework ObjectContext model. Each scalar column
' lives in a private field and is exposed through a property that reports its changes to the
' context. Navigation properties reach the related ambitos, descriptores, ficheros,
' expedientepublicaciones and modificaciones entities through the relationship manager.
' Createpublicaciones builds a new instance by filling the key and the columns that cannot be
' null. Below the mapped members, read-only properties combine columns with related entities to
' produce display text, a hashed link fragment and a user name, so they need the related rows to
' be reachable when they run. ListoParaEnvio turns the FechaListoEnvio timestamp into a flag that
' can be set and cleared.
Imports bdCOASVD
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Data.Objects.DataClasses
Imports tsl5.Extensiones.StringExtensions
''' <summary>
''' Serializable and DataContract let the entity travel through binary and data-contract
''' serialization. IsReference True makes the data-contract serializer write an object reached from
''' several places once and refer back to it, instead of copying it each time. EdmEntityType binds
''' the class to the publicaciones type in the OFICINACONCURSOSModel conceptual model, which is how
''' the context maps it to storage.
''' </summary>
<Serializable()>
<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="publicaciones")>
<DataContractAttribute(IsReference:=True)>
Public Class publicaciones
    Inherits EntityObject

    ''' <summary>
    ''' Backing fields for the mapped columns. They are written only through the property setters,
    ''' so every change passes through SetValidValue and the change-tracking notifications.
    ''' Nullable(Of ...) fields match the properties marked IsNullable True. Plain Integer and
    ''' Boolean fields, and the strings whose setters pass False, match the columns that must hold a
    ''' value.
    ''' </summary>
    Private _idPublicacion As Integer
    Private _idBDMDB As Nullable(Of Integer)
    Private _Codigo As String
    Private _Titulo As String
    Private _Convocante As String
    Private _idAmbito As Nullable(Of Integer)
    Private _idDescriptor As Nullable(Of Integer)
    Private _Fuente As String
    Private _PlazoInscripcion As Nullable(Of DateTime)
    Private _Circular As Integer
    Private _NumeroCircular As String
    Private _FechaCircular As Nullable(Of DateTime)
    Private _FechaAlta As Nullable(Of DateTime)
    Private _Notas As String
    Private _idUsuario As Nullable(Of Integer)
    Private _FechaEnvio As Nullable(Of DateTime)
    Private _Enlaces As String
    Private _PlazoEntregaProyecto As Nullable(Of DateTime)
    Private _PlazoConsultaDocumentacion As Nullable(Of DateTime)
    Private _idFicheroHTML As Nullable(Of Integer)
    Private _VisibleEnWeb As Boolean
    Private _idFicheroImagen As Nullable(Of Integer)
    Private _Referencia As String
    Private _NoticiaDestacada As Boolean
    Private _TipoPublicacion As Integer
    Private _FechaListoEnvio As Nullable(Of DateTime)
    Private _TituloDestacado As String

    ''' <summary>
    ''' Factory that sets the key and each of the eight properties marked IsNullable False, leaving
    ''' every nullable property at Nothing. It assigns through the properties, so passing Nothing
    ''' for titulo, convocante or fuente throws here from SetValidValue rather than later at save
    ''' time. Example: Createpublicaciones(0, "T", "C", "F", 1, True, False, 0) gives an entity with
    ''' those eight values and no dates, notes or related ids.
    ''' </summary>
    Public Shared Function Createpublicaciones(idPublicacion As Integer, titulo As String, convocante As String, fuente As String, circular As Integer, visibleEnWeb As Boolean, noticiaDestacada As Boolean, tipoPublicacion As Integer) As publicaciones
        Dim entidad As publicaciones = New publicaciones
        entidad.idPublicacion = idPublicacion
        entidad.Titulo = titulo
        entidad.Convocante = convocante
        entidad.Fuente = fuente
        entidad.Circular = circular
        entidad.VisibleEnWeb = visibleEnWeb
        entidad.NoticiaDestacada = noticiaDestacada
        entidad.TipoPublicacion = tipoPublicacion
        Return entidad
    End Function

    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property idPublicacion() As Integer
        Get
            Return _idPublicacion
        End Get
        Set(value As Integer)
            ' Only the key setter compares before reporting. Assigning the value it already holds
            ' is therefore a no-op that raises no change notifications, and only a real change
            ' reaches the change tracker.
            If (_idPublicacion <> value) Then
                ReportPropertyChanging("idPublicacion")
                _idPublicacion = StructuralObject.SetValidValue(value, "idPublicacion")
                ReportPropertyChanged("idPublicacion")
            End If
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idBDMDB() As Nullable(Of Integer)
        Get
            Return _idBDMDB
        End Get
        Set(value As Nullable(Of Integer))
            ' The other scalar setters report on every assignment, even when the value does not
            ' change. The Changing call must come before the field write and the Changed call
            ' after it, because that is the order the context's change tracker and PropertyChanged
            ' listeners expect.
            ReportPropertyChanging("idBDMDB")
            _idBDMDB = StructuralObject.SetValidValue(value, "idBDMDB")
            ReportPropertyChanged("idBDMDB")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Codigo() As String
        Get
            Return _Codigo
        End Get
        Set(value As String)
            ReportPropertyChanging("Codigo")
            ' For strings, the Boolean argument to SetValidValue is the nullability flag. True
            ' here lets Codigo hold Nothing, matching IsNullable True in its attribute.
            _Codigo = StructuralObject.SetValidValue(value, True, "Codigo")
            ReportPropertyChanged("Codigo")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Titulo() As String
        Get
            Return _Titulo
        End Get
        Set(value As String)
            ReportPropertyChanging("Titulo")
            ' False makes SetValidValue throw when Titulo is set to Nothing, which enforces the
            ' non-null column in memory. Convocante and Fuente follow the same rule.
            _Titulo = StructuralObject.SetValidValue(value, False, "Titulo")
            ReportPropertyChanged("Titulo")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Convocante() As String
        Get
            Return _Convocante
        End Get
        Set(value As String)
            ReportPropertyChanging("Convocante")
            _Convocante = StructuralObject.SetValidValue(value, False, "Convocante")
            ReportPropertyChanged("Convocante")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idAmbito() As Nullable(Of Integer)
        Get
            Return _idAmbito
        End Get
        Set(value As Nullable(Of Integer))
            ReportPropertyChanging("idAmbito")
            _idAmbito = StructuralObject.SetValidValue(value, "idAmbito")
            ReportPropertyChanged("idAmbito")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idDescriptor() As Nullable(Of Integer)
        Get
            Return _idDescriptor
        End Get
        Set(value As Nullable(Of Integer))
            ReportPropertyChanging("idDescriptor")
            _idDescriptor = StructuralObject.SetValidValue(value, "idDescriptor")
            ReportPropertyChanged("idDescriptor")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Fuente() As String
        Get
            Return _Fuente
        End Get
        Set(value As String)
            ReportPropertyChanging("Fuente")
            _Fuente = StructuralObject.SetValidValue(value, False, "Fuente")
            ReportPropertyChanged("Fuente")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property PlazoInscripcion() As Nullable(Of DateTime)
        Get
            Return _PlazoInscripcion
        End Get
        Set(value As Nullable(Of DateTime))
            ReportPropertyChanging("PlazoInscripcion")
            _PlazoInscripcion = StructuralObject.SetValidValue(value, "PlazoInscripcion")
            ReportPropertyChanged("PlazoInscripcion")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property Circular() As Integer
        Get
            Return _Circular
        End Get
        Set(value As Integer)
            ' Circular is a plain Integer with no range check, so any integer is stored.
            ' CircularENUM below names only 0, 1 and 2, but a value outside that set is still
            ' accepted here.
            ReportPropertyChanging("Circular")
            _Circular = StructuralObject.SetValidValue(value, "Circular")
            ReportPropertyChanged("Circular")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property NumeroCircular() As String
        Get
            Return _NumeroCircular
        End Get
        Set(value As String)
            ReportPropertyChanging("NumeroCircular")
            _NumeroCircular = StructuralObject.SetValidValue(value, True, "NumeroCircular")
            ReportPropertyChanged("NumeroCircular")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property FechaCircular() As Nullable(Of DateTime)
        Get
            Return _FechaCircular
        End Get
        Set(value As Nullable(Of DateTime))
            ReportPropertyChanging("FechaCircular")
            _FechaCircular = StructuralObject.SetValidValue(value, "FechaCircular")
            ReportPropertyChanged("FechaCircular")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property FechaAlta() As Nullable(Of DateTime)
        Get
            Return _FechaAlta
        End Get
        Set(value As Nullable(Of DateTime))
            ReportPropertyChanging("FechaAlta")
            _FechaAlta = StructuralObject.SetValidValue(value, "FechaAlta")
            ReportPropertyChanged("FechaAlta")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Notas() As String
        Get
            Return _Notas
        End Get
        Set(value As String)
            ReportPropertyChanging("Notas")
            _Notas = StructuralObject.SetValidValue(value, True, "Notas")
            ReportPropertyChanged("Notas")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idUsuario() As Nullable(Of Integer)
        Get
            Return _idUsuario
        End Get
        Set(value As Nullable(Of Integer))
            ReportPropertyChanging("idUsuario")
            _idUsuario = StructuralObject.SetValidValue(value, "idUsuario")
            ReportPropertyChanged("idUsuario")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property FechaEnvio() As Nullable(Of DateTime)
        Get
            Return _FechaEnvio
        End Get
        Set(value As Nullable(Of DateTime))
            ReportPropertyChanging("FechaEnvio")
            _FechaEnvio = StructuralObject.SetValidValue(value, "FechaEnvio")
            ReportPropertyChanged("FechaEnvio")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Enlaces() As String
        Get
            Return _Enlaces
        End Get
        Set(value As String)
            ReportPropertyChanging("Enlaces")
            _Enlaces = StructuralObject.SetValidValue(value, True, "Enlaces")
            ReportPropertyChanged("Enlaces")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property PlazoEntregaProyecto() As Nullable(Of DateTime)
        Get
            Return _PlazoEntregaProyecto
        End Get
        Set(value As Nullable(Of DateTime))
            ReportPropertyChanging("PlazoEntregaProyecto")
            _PlazoEntregaProyecto = StructuralObject.SetValidValue(value, "PlazoEntregaProyecto")
            ReportPropertyChanged("PlazoEntregaProyecto")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property PlazoConsultaDocumentacion() As Nullable(Of DateTime)
        Get
            Return _PlazoConsultaDocumentacion
        End Get
        Set(value As Nullable(Of DateTime))
            ReportPropertyChanging("PlazoConsultaDocumentacion")
            _PlazoConsultaDocumentacion = StructuralObject.SetValidValue(value, "PlazoConsultaDocumentacion")
            ReportPropertyChanged("PlazoConsultaDocumentacion")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idFicheroHTML() As Nullable(Of Integer)
        Get
            Return _idFicheroHTML
        End Get
        Set(value As Nullable(Of Integer))
            ReportPropertyChanging("idFicheroHTML")
            _idFicheroHTML = StructuralObject.SetValidValue(value, "idFicheroHTML")
            ReportPropertyChanged("idFicheroHTML")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property VisibleEnWeb() As Boolean
        Get
            Return _VisibleEnWeb
        End Get
        Set(value As Boolean)
            ReportPropertyChanging("VisibleEnWeb")
            _VisibleEnWeb = StructuralObject.SetValidValue(value, "VisibleEnWeb")
            ReportPropertyChanged("VisibleEnWeb")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property idFicheroImagen() As Nullable(Of Integer)
        Get
            Return _idFicheroImagen
        End Get
        Set(value As Nullable(Of Integer))
            ReportPropertyChanging("idFicheroImagen")
            _idFicheroImagen = StructuralObject.SetValidValue(value, "idFicheroImagen")
            ReportPropertyChanged("idFicheroImagen")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property Referencia() As String
        Get
            Return _Referencia
        End Get
        Set(value As String)
            ReportPropertyChanging("Referencia")
            _Referencia = StructuralObject.SetValidValue(value, True, "Referencia")
            ReportPropertyChanged("Referencia")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property NoticiaDestacada() As Boolean
        Get
            Return _NoticiaDestacada
        End Get
        Set(value As Boolean)
            ReportPropertyChanging("NoticiaDestacada")
            _NoticiaDestacada = StructuralObject.SetValidValue(value, "NoticiaDestacada")
            ReportPropertyChanged("NoticiaDestacada")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)>
    <DataMemberAttribute()>
    Public Property TipoPublicacion() As Integer
        Get
            Return _TipoPublicacion
        End Get
        Set(value As Integer)
            ' TipoPublicacion is stored as an Integer like Circular. TipoPublicacionEnum names 0
            ' and 1, but nothing in this setter restricts the value to them.
            ReportPropertyChanging("TipoPublicacion")
            _TipoPublicacion = StructuralObject.SetValidValue(value, "TipoPublicacion")
            ReportPropertyChanged("TipoPublicacion")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property FechaListoEnvio() As Nullable(Of DateTime)
        Get
            Return _FechaListoEnvio
        End Get
        Set(value As Nullable(Of DateTime))
            ' ListoParaEnvio also writes this property, and reads its flag from it. Setting a date
            ' here turns that flag on, and setting Nothing turns it off.
            ReportPropertyChanging("FechaListoEnvio")
            _FechaListoEnvio = StructuralObject.SetValidValue(value, "FechaListoEnvio")
            ReportPropertyChanged("FechaListoEnvio")
        End Set
    End Property

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)>
    <DataMemberAttribute()>
    Public Property TituloDestacado() As String
        Get
            Return _TituloDestacado
        End Get
        Set(value As String)
            ReportPropertyChanging("TituloDestacado")
            _TituloDestacado = StructuralObject.SetValidValue(value, True, "TituloDestacado")
            ReportPropertyChanged("TituloDestacado")
        End Set
    End Property

    ''' <summary>
    ''' Navigation to the related ambitos row over FK_publicaciones_ambitos. Both get and set go
    ''' through the EntityReference held by the relationship manager, so assigning here changes the
    ''' relationship that the context tracks and saves. XmlIgnore and SoapIgnore keep the navigation
    ''' out of XML and SOAP output, while DataMember keeps it in data-contract serialization.
    ''' </summary>
    <XmlIgnoreAttribute()>
    <SoapIgnoreAttribute()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_publicaciones_ambitos", "ambitos")>
    Public Property ambitos() As ambitos
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ambitos)("OFICINACONCURSOSModel.FK_publicaciones_ambitos", "ambitos").Value
        End Get
        Set(value As ambitos)
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ambitos)("OFICINACONCURSOSModel.FK_publicaciones_ambitos", "ambitos").Value = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the EntityReference itself, for work on the reference rather than on the entity it
    ''' points to. The setter ignores Nothing and otherwise hands the reference to
    ''' InitializeRelatedReference, which is the route a data-contract deserializer takes, since the
    ''' property is a DataMember. Browsable False hides it from designers and property grids.
    ''' </summary>
    <BrowsableAttribute(False)>
    <DataMemberAttribute()>
    Public Property ambitosReference() As EntityReference(Of ambitos)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ambitos)("OFICINACONCURSOSModel.FK_publicaciones_ambitos", "ambitos")
        End Get
        Set(value As EntityReference(Of ambitos))
            If (Not value Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of ambitos)("OFICINACONCURSOSModel.FK_publicaciones_ambitos", "ambitos", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as ambitos, over FK_publicaciones_descriptores. The Descriptor and
    ''' DescriptorPrimeraMayus properties further down read through this navigation.
    ''' </summary>
    <XmlIgnoreAttribute()>
    <SoapIgnoreAttribute()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_publicaciones_descriptores", "descriptores")>
    Public Property descriptores() As descriptores
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of descriptores)("OFICINACONCURSOSModel.FK_publicaciones_descriptores", "descriptores").Value
        End Get
        Set(value As descriptores)
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of descriptores)("OFICINACONCURSOSModel.FK_publicaciones_descriptores", "descriptores").Value = value
        End Set
    End Property

    <BrowsableAttribute(False)>
    <DataMemberAttribute()>
    Public Property descriptoresReference() As EntityReference(Of descriptores)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of descriptores)("OFICINACONCURSOSModel.FK_publicaciones_descriptores", "descriptores")
        End Get
        Set(value As EntityReference(Of descriptores))
            If (Not value Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of descriptores)("OFICINACONCURSOSModel.FK_publicaciones_descriptores", "descriptores", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Collection navigation from one publicaciones to many expedientepublicaciones. The getter
    ''' returns the live EntityCollection, so adding or removing items changes relationships that
    ''' the context will save. The setter, as with the references, only initializes the collection
    ''' when it is given a non-null one.
    ''' </summary>
    <XmlIgnoreAttribute()>
    <SoapIgnoreAttribute()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_expedientepublicaciones_publicaciones", "expedientepublicaciones")>
    Public Property expedientepublicaciones() As EntityCollection(Of expedientepublicaciones)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of expedientepublicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_publicaciones", "expedientepublicaciones")
        End Get
        Set(value As EntityCollection(Of expedientepublicaciones))
            If (Not value Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of expedientepublicaciones)("OFICINACONCURSOSModel.FK_expedientepublicaciones_publicaciones", "expedientepublicaciones", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Two navigations lead to ficheros through different foreign keys. This one uses
    ''' FK_publicaciones_ficheros_01_HTML, and ficheros1 uses FK_publicaciones_ficheros_02_Imagen.
    ''' The relationship name, not the target type, decides which file row is read or replaced, so
    ''' the two names must not be swapped.
    ''' </summary>
    <XmlIgnoreAttribute()>
    <SoapIgnoreAttribute()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_publicaciones_ficheros_01_HTML", "ficheros")>
    Public Property ficheros() As ficheros
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_01_HTML", "ficheros").Value
        End Get
        Set(value As ficheros)
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_01_HTML", "ficheros").Value = value
        End Set
    End Property

    <BrowsableAttribute(False)>
    <DataMemberAttribute()>
    Public Property ficherosReference() As EntityReference(Of ficheros)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_01_HTML", "ficheros")
        End Get
        Set(value As EntityReference(Of ficheros))
            If (Not value Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_01_HTML", "ficheros", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Navigation over the Imagen relationship. FicheroImagen below is a more readable alias for
    ''' it.
    ''' </summary>
    <XmlIgnoreAttribute()>
    <SoapIgnoreAttribute()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_publicaciones_ficheros_02_Imagen", "ficheros")>
    Public Property ficheros1() As ficheros
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_02_Imagen", "ficheros").Value
        End Get
        Set(value As ficheros)
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_02_Imagen", "ficheros").Value = value
        End Set
    End Property

    <BrowsableAttribute(False)>
    <DataMemberAttribute()>
    Public Property ficheros1Reference() As EntityReference(Of ficheros)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_02_Imagen", "ficheros")
        End Get
        Set(value As EntityReference(Of ficheros))
            If (Not value Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of ficheros)("OFICINACONCURSOSModel.FK_publicaciones_ficheros_02_Imagen", "ficheros", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The modificaciones collection is read by TituloExtendido, TituloExtendidoWeb,
    ''' listaModificaciones and ContieneModificaciones, so each of them enumerates this relationship
    ''' when it runs.
    ''' </summary>
    <XmlIgnoreAttribute()>
    <SoapIgnoreAttribute()>
    <DataMemberAttribute()>
    <EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_modificaciones_publicaciones", "modificaciones")>
    Public Property modificaciones() As EntityCollection(Of modificaciones)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_publicaciones", "modificaciones")
        End Get
        Set(value As EntityCollection(Of modificaciones))
            If (Not value Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_publicaciones", "modificaciones", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Names for integer codes. Circular and TipoPublicacion are Integer properties, so a member of
    ''' these enums must be converted to be stored there, and a stored number can still fall outside
    ''' the listed members.
    ''' </summary>
    Public Enum CircularENUM
        NINGUNA = 0
        BIE = 1
        BIE_CDA = 2
    End Enum

    Public Enum TipoPublicacionEnum
        GENERAL = 0
        OTROS = 1
    End Enum


    Public Enum TipoFicheroENUM
        HTML = 0
        IMAGEN = 1
    End Enum

    ''' <summary>
    ''' Starts from Titulo and appends the MotivoRecurso of each modification marked VisibleEnWeb,
    ''' newest first by idModificacion, each followed by vbNewLine. Nothing is placed between the
    ''' title and the first note. Example: Titulo "Obra" with visible modifications 5 ("B") and 3
    ''' ("A") and a hidden modification 4 gives "ObraB", a newline, "A" and a newline. If there are
    ''' no modifications, or none are visible, the title comes back unchanged.
    ''' </summary>
    Public ReadOnly Property TituloExtendido As String
        Get
            Dim resultado As String = Titulo
            If (Me.modificaciones.Any) Then
                ' ToList runs the filter and the descending sort once, before the loop starts, and
                ' the loop then walks that fixed list.
                For Each item As modificaciones In Me.modificaciones.Where(Function(x) x.VisibleEnWeb).OrderByDescending(Function(x) x.idModificacion).ToList
                    resultado = resultado & item.MotivoRecurso & vbNewLine
                Next
            End If
            Return resultado
        End Get
    End Property

    ''' <summary>
    ''' Passes Ambito through PrimeraLetraFraseMayusculas from the imported tsl5 string extensions.
    ''' When idAmbito is empty, Ambito returns an empty string, so the extension receives an empty
    ''' string and never Nothing.
    ''' </summary>
    Public ReadOnly Property AmbitoPrimeraMayus As String
        Get
            Return Ambito.PrimeraLetraFraseMayusculas
        End Get
    End Property

    ''' <summary>
    ''' Same as AmbitoPrimeraMayus but for Descriptor, and it uses a different extension,
    ''' PrimeraLetraMayusculas.
    ''' </summary>
    Public ReadOnly Property DescriptorPrimeraMayus As String
        Get
            Return Descriptor.PrimeraLetraMayusculas
        End Get
    End Property

    ''' <summary>
    ''' Builds an HTML title. Each visible modification that has idTipoAviso set adds " - " and a
    ''' span with class ColorAviso holding the related tiposavisos.Aviso, newest first. Visible
    ''' modifications without an aviso type add nothing, unlike TituloExtendido, which uses the
    ''' MotivoRecurso of every visible one. Example: Titulo "Obra" with visible modification 7
    ''' (aviso "Prórroga") and visible modification 6 (no type) gives "Obra - &lt;span
    ''' class="ColorAviso"&gt;Prórroga&lt;/span&gt;".
    ''' </summary>
    Public ReadOnly Property TituloExtendidoWeb As String
        Get
            Dim resultado As String = ""
            If (Me.modificaciones.Any) Then
                Dim resul As List(Of bdOficinaConcursos.modificaciones) = Me.modificaciones.Where(Function(x) x.VisibleEnWeb).OrderByDescending(Function(x) x.idModificacion).ToList
                For Each item As bdOficinaConcursos.modificaciones In resul
                    ' "idTipoAviso Is Nothing = False" means the type id has a value. Only then is
                    ' the tiposavisos navigation read, so a modification without a type never
                    ' touches that relationship.
                    If (item.idTipoAviso Is Nothing = False) Then '--- esto es un marrón. tengo informadas para los antiguos Término de inscripción prorrogado(237) y Término de inscripción de alegaciones prorrogado(238), pero los nuevos son Prórroga de admisión de méritos(261) y Prórroga de alegaciones(260)
                        resultado = resultado & " - <span class=""ColorAviso"">" & item.tiposavisos.Aviso & "</span>"
                    End If
                Next
            End If
            ' An empty result means no span was added, so the plain title is returned. Otherwise
            ' the spans follow the title directly, each starting with its own " - " separator.
            If resultado = "" Then
                Return Titulo
            Else
                Return Titulo & resultado
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses the same filter and order as TituloExtendidoWeb, but wraps each aviso in a paragraph
    ''' instead of a span and omits the title. Example: visible avisos "X" on modification 9 and "Y"
    ''' on modification 2 give "&lt;p&gt;X&lt;/p&gt;&lt;p&gt;Y&lt;/p&gt;". With no matching
    ''' modifications the result is an empty string, never Nothing.
    ''' </summary>
    Public ReadOnly Property listaModificaciones As String
        Get

            Dim resultado As String = ""
            If (Me.modificaciones.Any) Then
                Dim resul As List(Of bdOficinaConcursos.modificaciones) = Me.modificaciones.Where(Function(x) x.VisibleEnWeb).OrderByDescending(Function(x) x.idModificacion).ToList
                For Each item As bdOficinaConcursos.modificaciones In resul
                    If (item.idTipoAviso Is Nothing = False) Then '--- esto es un marrón. tengo informadas para los antiguos Término de inscripción prorrogado(237) y Término de inscripción de alegaciones prorrogado(238), pero los nuevos son Prórroga de admisión de méritos(261) y Prórroga de alegaciones(260)
                        resultado = resultado & "<p>" & item.tiposavisos.Aviso & "</p>"
                    End If
                Next
            End If
            Return resultado
        End Get
    End Property

    ''' <summary>
    ''' Checks every related modification, whether or not it is visible on the web. It can therefore
    ''' be True while TituloExtendidoWeb and listaModificaciones add nothing.
    ''' </summary>
    Public ReadOnly Property ContieneModificaciones As Boolean
        Get
            Return modificaciones.Any
        End Get
    End Property

    ''' <summary>
    ''' Uses the foreign-key column idAmbito to decide, then reads Descripcion from the ambitos
    ''' navigation. With an empty key it returns an empty string, so callers can concatenate the
    ''' result without checking for Nothing.
    ''' </summary>
    Public ReadOnly Property Ambito As String
        Get
            If (idAmbito.HasValue) Then
                Return ambitos.Descripcion
            End If
            Return ""

        End Get
    End Property


    ''' <summary>
    ''' Mirrors Ambito: idDescriptor decides, the descriptores navigation supplies the text, and an
    ''' empty key yields an empty string.
    ''' </summary>
    Public ReadOnly Property Descriptor As String
        Get
            If (idDescriptor.HasValue) Then
                Return descriptores.Descripcion
            End If
            Return ""

        End Get
    End Property

    ''' <summary>
    ''' Alias for ficheros1, the file reached over the Imagen relationship. It carries no EDM or
    ''' DataMember attribute, so the model does not map it and data-contract serialization skips it,
    ''' while reads and writes still go to the same relationship.
    ''' </summary>
    Public Property FicheroImagen As ficheros
        Get
            Return ficheros1
        End Get
        Set(value As ficheros)
            ficheros1 = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a query-string fragment: the id, then "&amp;cl=", then the tsl5.crypt.SHA1 result of
    ''' a fixed prefix joined to the id as text. Example for id 42: "42&amp;cl=" followed by the
    ''' hash of the prefix plus "42". Changing the prefix or the way the id is formatted gives a
    ''' different cl for the same id, so fragments built before the change stop matching ones built
    ''' after it.
    ''' </summary>
    Public ReadOnly Property EnlaceWeb As String
        Get
            Dim resultado As String = tsl5.crypt.SHA1("YOUR_LINK_SALT." & idPublicacion.ToString)
            Return idPublicacion.ToString & "&cl=" & resultado
        End Get
    End Property

    ''' <summary>
    ''' The flag is derived entirely from FechaListoEnvio and has no field of its own. Example: on a
    ''' new entity, setting True stores the current time, setting True again keeps that same time,
    ''' and setting False clears the date, which makes the getter return False.
    ''' </summary>
    Public Property ListoParaEnvio As Boolean
        Get
            Return FechaListoEnvio.HasValue
        End Get
        Set(value As Boolean)
            If (value = True) Then
                If (FechaListoEnvio.HasValue = False) Then
                    ' The existing timestamp is kept so that repeated True assignments do not move
                    ' the date. Now() is local machine time.
                    FechaListoEnvio = Now()
                End If
            Else
                FechaListoEnvio = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Looks up idUsuario in Utilidades.ListaUsuarios and returns that user's Nombre. It returns an
    ''' empty string when idUsuario is empty or no entry in the list matches.
    ''' </summary>
    Public ReadOnly Property Usuario As String
        Get
            If (idUsuario.HasValue) Then
                ' FirstOrDefault returns Nothing when no user matches, and the next line turns
                ' that into the empty-string fallback instead of reading Nombre from Nothing.
                Dim resultado As usuarios = Utilidades.ListaUsuarios.FirstOrDefault(Function(x) x.idUsuario = idUsuario)
                If (resultado Is Nothing = False) Then Return resultado.Nombre
            End If
            Return ""
        End Get
    End Property


End Class
