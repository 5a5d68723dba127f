Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

<Assembly: EdmSchemaAttribute()>
#Region "EDM Relationship Metadata"

<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_publicaciones_ambitos", "ambitos", RelationshipMultiplicity.ZeroOrOne, GetType(ambitos), "publicaciones", RelationshipMultiplicity.Many, GetType(publicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_publicaciones_descriptores", "descriptores", RelationshipMultiplicity.ZeroOrOne, GetType(descriptores), "publicaciones", RelationshipMultiplicity.Many, GetType(publicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_publicaciones_ficheros_01_HTML", "ficheros", RelationshipMultiplicity.ZeroOrOne, GetType(ficheros), "publicaciones", RelationshipMultiplicity.Many, GetType(publicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_publicaciones_ficheros_02_Imagen", "ficheros", RelationshipMultiplicity.ZeroOrOne, GetType(ficheros), "publicaciones", RelationshipMultiplicity.Many, GetType(publicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_expedientepublicaciones_ficheros", "ficheros", RelationshipMultiplicity.ZeroOrOne, GetType(ficheros), "expedientepublicaciones", RelationshipMultiplicity.Many, GetType(expedientepublicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_expedientepublicaciones_publicaciones", "publicaciones", RelationshipMultiplicity.One, GetType(publicaciones), "expedientepublicaciones", RelationshipMultiplicity.Many, GetType(expedientepublicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetas", "etiquetas", RelationshipMultiplicity.One, GetType(etiquetas), "etiquetaspublicaciones", RelationshipMultiplicity.Many, GetType(etiquetaspublicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones", RelationshipMultiplicity.One, GetType(publicaciones), "etiquetaspublicaciones", RelationshipMultiplicity.Many, GetType(etiquetaspublicaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_modificaciones_ficheros", "ficheros", RelationshipMultiplicity.ZeroOrOne, GetType(ficheros), "modificaciones", RelationshipMultiplicity.Many, GetType(modificaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_modificaciones_publicaciones", "publicaciones", RelationshipMultiplicity.One, GetType(publicaciones), "modificaciones", RelationshipMultiplicity.Many, GetType(modificaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposavisos", "tiposavisos", RelationshipMultiplicity.ZeroOrOne, GetType(tiposavisos), "modificaciones", RelationshipMultiplicity.Many, GetType(modificaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposmodificaciones", "tiposmodificaciones", RelationshipMultiplicity.ZeroOrOne, GetType(tiposmodificaciones), "modificaciones", RelationshipMultiplicity.Many, GetType(modificaciones), True)>
<Assembly: EdmRelationshipAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposrecursos", "tiposrecursos", RelationshipMultiplicity.ZeroOrOne, GetType(tiposrecursos), "modificaciones", RelationshipMultiplicity.Many, GetType(modificaciones), True)>

#End Region


#Region "Contexts"

'''<summary>
''' The context of the OFICINACONCURSOSEntities container, with lazy loading on.
'''</summary>
Public Partial Class OFICINACONCURSOSEntities
    Inherits ObjectContext

    #Region "Constructors"

    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString, "OFICINACONCURSOSEntities")
        Me.ContextOptions.LazyLoadingEnabled = true
    End Sub

    #End Region

    #Region "Session"

    Public Property ip As String
    Public Property Aplicacion As tsWPF.tsUserControl

    '''<summary>
    ''' This machine's IPv4 address, or "" when it has none.
    '''</summary>
    Public Function ObtieneIPCliente() As String
        Dim direccion = Net.Dns.GetHostAddresses(Net.Dns.GetHostName()).FirstOrDefault(Function(x) x.AddressFamily = Net.Sockets.AddressFamily.InterNetwork)
        Return If(direccion Is Nothing, "", direccion.ToString())
    End Function

    '''<summary>
    ''' SavingChanges handler: each publicaciones being added gets the server's time as FechaAlta
    ''' and Utilidades.idUsuario as idUsuario, where they have no value yet.
    '''</summary>
    Public Shared Sub GuardandoCambios(ByVal sender As Object, ByVal e As EventArgs)
        Dim bd As OFICINACONCURSOSEntities = CType(sender, OFICINACONCURSOSEntities)
        For Each entrada In bd.ObjectStateManager.GetObjectStateEntries(System.Data.Entity.EntityState.Added).ToList
            Dim publicacion = TryCast(entrada.Entity, publicaciones)
            If (publicacion Is Nothing) Then Continue For
            If (Not publicacion.FechaAlta.HasValue) Then publicacion.FechaAlta = Utilidades.AhoraSqlServer(bd)
            If (Not publicacion.idUsuario.HasValue) Then publicacion.idUsuario = Utilidades.idUsuario
        Next
    End Sub

    #End Region

    #Region "ObjectSet Properties"

    Public ReadOnly Property ambitos() As ObjectSet(Of ambitos)
        Get
            If (Me._ambitos Is Nothing) Then
                Me._ambitos = MyBase.CreateObjectSet(Of ambitos)("ambitos")
            End If
            Return Me._ambitos
        End Get
    End Property
    Private _ambitos As ObjectSet(Of ambitos)

    Public ReadOnly Property descriptores() As ObjectSet(Of descriptores)
        Get
            If (Me._descriptores Is Nothing) Then
                Me._descriptores = MyBase.CreateObjectSet(Of descriptores)("descriptores")
            End If
            Return Me._descriptores
        End Get
    End Property
    Private _descriptores As ObjectSet(Of descriptores)

    Public ReadOnly Property etiquetas() As ObjectSet(Of etiquetas)
        Get
            If (Me._etiquetas Is Nothing) Then
                Me._etiquetas = MyBase.CreateObjectSet(Of etiquetas)("etiquetas")
            End If
            Return Me._etiquetas
        End Get
    End Property
    Private _etiquetas As ObjectSet(Of etiquetas)

    Public ReadOnly Property etiquetaspublicaciones() As ObjectSet(Of etiquetaspublicaciones)
        Get
            If (Me._etiquetaspublicaciones Is Nothing) Then
                Me._etiquetaspublicaciones = MyBase.CreateObjectSet(Of etiquetaspublicaciones)("etiquetaspublicaciones")
            End If
            Return Me._etiquetaspublicaciones
        End Get
    End Property
    Private _etiquetaspublicaciones As ObjectSet(Of etiquetaspublicaciones)

    Public ReadOnly Property expedientepublicaciones() As ObjectSet(Of expedientepublicaciones)
        Get
            If (Me._expedientepublicaciones Is Nothing) Then
                Me._expedientepublicaciones = MyBase.CreateObjectSet(Of expedientepublicaciones)("expedientepublicaciones")
            End If
            Return Me._expedientepublicaciones
        End Get
    End Property
    Private _expedientepublicaciones As ObjectSet(Of expedientepublicaciones)

    Public ReadOnly Property ficheros() As ObjectSet(Of ficheros)
        Get
            If (Me._ficheros Is Nothing) Then
                Me._ficheros = MyBase.CreateObjectSet(Of ficheros)("ficheros")
            End If
            Return Me._ficheros
        End Get
    End Property
    Private _ficheros As ObjectSet(Of ficheros)

    Public ReadOnly Property modificaciones() As ObjectSet(Of modificaciones)
        Get
            If (Me._modificaciones Is Nothing) Then
                Me._modificaciones = MyBase.CreateObjectSet(Of modificaciones)("modificaciones")
            End If
            Return Me._modificaciones
        End Get
    End Property
    Private _modificaciones As ObjectSet(Of modificaciones)

    Public ReadOnly Property publicaciones() As ObjectSet(Of publicaciones)
        Get
            If (Me._publicaciones Is Nothing) Then
                Me._publicaciones = MyBase.CreateObjectSet(Of publicaciones)("publicaciones")
            End If
            Return Me._publicaciones
        End Get
    End Property
    Private _publicaciones As ObjectSet(Of publicaciones)

    Public ReadOnly Property tiposavisos() As ObjectSet(Of tiposavisos)
        Get
            If (Me._tiposavisos Is Nothing) Then
                Me._tiposavisos = MyBase.CreateObjectSet(Of tiposavisos)("tiposavisos")
            End If
            Return Me._tiposavisos
        End Get
    End Property
    Private _tiposavisos As ObjectSet(Of tiposavisos)

    Public ReadOnly Property tiposmodificaciones() As ObjectSet(Of tiposmodificaciones)
        Get
            If (Me._tiposmodificaciones Is Nothing) Then
                Me._tiposmodificaciones = MyBase.CreateObjectSet(Of tiposmodificaciones)("tiposmodificaciones")
            End If
            Return Me._tiposmodificaciones
        End Get
    End Property
    Private _tiposmodificaciones As ObjectSet(Of tiposmodificaciones)

    Public ReadOnly Property tiposrecursos() As ObjectSet(Of tiposrecursos)
        Get
            If (Me._tiposrecursos Is Nothing) Then
                Me._tiposrecursos = MyBase.CreateObjectSet(Of tiposrecursos)("tiposrecursos")
            End If
            Return Me._tiposrecursos
        End Get
    End Property
    Private _tiposrecursos As ObjectSet(Of tiposrecursos)

    Public ReadOnly Property usuarios() As ObjectSet(Of usuarios)
        Get
            If (Me._usuarios Is Nothing) Then
                Me._usuarios = MyBase.CreateObjectSet(Of usuarios)("usuarios")
            End If
            Return Me._usuarios
        End Get
    End Property
    Private _usuarios As ObjectSet(Of usuarios)

    #End Region

End Class

#End Region

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="etiquetas"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class etiquetas
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new etiquetas object.
    '''</summary>
    '''<param name="idEtiqueta">Initial value of the idEtiqueta property.</param>
    '''<param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function Createetiquetas(ByVal idEtiqueta As Integer, ByVal descripcion As String) As etiquetas
        Dim etiquetas As New etiquetas
        etiquetas.idEtiqueta = idEtiqueta
        etiquetas.Descripcion = descripcion
        Return etiquetas
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idEtiqueta() As Integer
        Get
            Return Me._idEtiqueta
        End Get
        Set
            If (Me._idEtiqueta <> value) Then
                Me.ReportPropertyChanging("idEtiqueta")
                Me._idEtiqueta = StructuralObject.SetValidValue(value, "idEtiqueta")
                Me.ReportPropertyChanged("idEtiqueta")
            End If
        End Set
    End Property
    Private _idEtiqueta As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false, "Descripcion")
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String
    
    #End Region
    
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetas", "etiquetaspublicaciones")>  _
    Public Property etiquetaspublicaciones() As EntityCollection(Of etiquetaspublicaciones)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of etiquetaspublicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetaspublicaciones")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of etiquetaspublicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetaspublicaciones", value)
            End If
        End Set
    End Property
    
    #End Region
    
End Class

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="etiquetaspublicaciones"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class etiquetaspublicaciones
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new etiquetaspublicaciones object.
    '''</summary>
    '''<param name="idEtiquetaPublicacion">Initial value of the idEtiquetaPublicacion property.</param>
    '''<param name="idEtiqueta">Initial value of the idEtiqueta property.</param>
    '''<param name="idPublicacion">Initial value of the idPublicacion property.</param>
    Public Shared Function Createetiquetaspublicaciones(ByVal idEtiquetaPublicacion As Integer, ByVal idEtiqueta As Integer, ByVal idPublicacion As Integer) As etiquetaspublicaciones
        Dim etiquetaspublicaciones As New etiquetaspublicaciones
        etiquetaspublicaciones.idEtiquetaPublicacion = idEtiquetaPublicacion
        etiquetaspublicaciones.idEtiqueta = idEtiqueta
        etiquetaspublicaciones.idPublicacion = idPublicacion
        Return etiquetaspublicaciones
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idEtiquetaPublicacion() As Integer
        Get
            Return Me._idEtiquetaPublicacion
        End Get
        Set
            If (Me._idEtiquetaPublicacion <> value) Then
                Me.ReportPropertyChanging("idEtiquetaPublicacion")
                Me._idEtiquetaPublicacion = StructuralObject.SetValidValue(value, "idEtiquetaPublicacion")
                Me.ReportPropertyChanged("idEtiquetaPublicacion")
            End If
        End Set
    End Property
    Private _idEtiquetaPublicacion As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idEtiqueta() As Integer
        Get
            Return Me._idEtiqueta
        End Get
        Set
            Me.ReportPropertyChanging("idEtiqueta")
            Me._idEtiqueta = StructuralObject.SetValidValue(value, "idEtiqueta")
            Me.ReportPropertyChanged("idEtiqueta")
        End Set
    End Property
    Private _idEtiqueta As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idPublicacion() As Integer
        Get
            Return Me._idPublicacion
        End Get
        Set
            Me.ReportPropertyChanging("idPublicacion")
            Me._idPublicacion = StructuralObject.SetValidValue(value, "idPublicacion")
            Me.ReportPropertyChanged("idPublicacion")
        End Set
    End Property
    Private _idPublicacion As Integer
    
    #End Region
    
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetas", "etiquetas")>  _
    Public Property etiquetas() As etiquetas
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas").Value = value
        End Set
    End Property
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property etiquetasReference() As EntityReference(Of etiquetas)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones")>  _
    Public Property publicaciones() As publicaciones
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones").Value = value
        End Set
    End Property
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property publicacionesReference() As EntityReference(Of publicaciones)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones", value)
            End If
        End Set
    End Property
    
    #End Region
    
End Class

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="ambitos"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class ambitos
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new ambitos object.
    '''</summary>
    '''<param name="idAmbito">Initial value of the idAmbito property.</param>
    '''<param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function Createambitos(ByVal idAmbito As Integer, ByVal descripcion As String) As ambitos
        Dim ambitos As New ambitos
        ambitos.idAmbito = idAmbito
        ambitos.Descripcion = descripcion
        Return ambitos
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idAmbito() As Integer
        Get
            Return Me._idAmbito
        End Get
        Set
            If (Me._idAmbito <> value) Then
                Me.ReportPropertyChanging("idAmbito")
                Me._idAmbito = StructuralObject.SetValidValue(value, "idAmbito")
                Me.ReportPropertyChanged("idAmbito")
            End If
        End Set
    End Property
    Private _idAmbito As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false, "Descripcion")
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String
    
    #End Region
    
End Class

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="descriptores"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class descriptores
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new descriptores object.
    '''</summary>
    '''<param name="idDescriptor">Initial value of the idDescriptor property.</param>
    '''<param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function Createdescriptores(ByVal idDescriptor As Integer, ByVal descripcion As String) As descriptores
        Dim descriptores As New descriptores
        descriptores.idDescriptor = idDescriptor
        descriptores.Descripcion = descripcion
        Return descriptores
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idDescriptor() As Integer
        Get
            Return Me._idDescriptor
        End Get
        Set
            If (Me._idDescriptor <> value) Then
                Me.ReportPropertyChanging("idDescriptor")
                Me._idDescriptor = StructuralObject.SetValidValue(value, "idDescriptor")
                Me.ReportPropertyChanged("idDescriptor")
            End If
        End Set
    End Property
    Private _idDescriptor As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false, "Descripcion")
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String
    
    #End Region
    
End Class

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="modificaciones"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class modificaciones
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new modificaciones object.
    '''</summary>
    '''<param name="idModificacion">Initial value of the idModificacion property.</param>
    '''<param name="idPublicacion">Initial value of the idPublicacion property.</param>
    '''<param name="visibleEnWeb">Initial value of the VisibleEnWeb property.</param>
    Public Shared Function Createmodificaciones(ByVal idModificacion As Integer, ByVal idPublicacion As Integer, ByVal visibleEnWeb As Boolean) As modificaciones
        Dim modificaciones As New modificaciones
        modificaciones.idModificacion = idModificacion
        modificaciones.idPublicacion = idPublicacion
        modificaciones.VisibleEnWeb = visibleEnWeb
        Return modificaciones
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idModificacion() As Integer
        Get
            Return Me._idModificacion
        End Get
        Set
            If (Me._idModificacion <> value) Then
                Me.ReportPropertyChanging("idModificacion")
                Me._idModificacion = StructuralObject.SetValidValue(value, "idModificacion")
                Me.ReportPropertyChanged("idModificacion")
            End If
        End Set
    End Property
    Private _idModificacion As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idPublicacion() As Integer
        Get
            Return Me._idPublicacion
        End Get
        Set
            Me.ReportPropertyChanging("idPublicacion")
            Me._idPublicacion = StructuralObject.SetValidValue(value, "idPublicacion")
            Me.ReportPropertyChanged("idPublicacion")
        End Set
    End Property
    Private _idPublicacion As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property idFichero() As Nullable(Of Integer)
        Get
            Return Me._idFichero
        End Get
        Set
            Me.ReportPropertyChanging("idFichero")
            Me._idFichero = StructuralObject.SetValidValue(value, "idFichero")
            Me.ReportPropertyChanged("idFichero")
        End Set
    End Property
    Private _idFichero As Nullable(Of Integer)
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property idTipoModificacion() As Nullable(Of Integer)
        Get
            Return Me._idTipoModificacion
        End Get
        Set
            Me.ReportPropertyChanging("idTipoModificacion")
            Me._idTipoModificacion = StructuralObject.SetValidValue(value, "idTipoModificacion")
            Me.ReportPropertyChanged("idTipoModificacion")
        End Set
    End Property
    Private _idTipoModificacion As Nullable(Of Integer)
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property idTipoRecurso() As Nullable(Of Integer)
        Get
            Return Me._idTipoRecurso
        End Get
        Set
            Me.ReportPropertyChanging("idTipoRecurso")
            Me._idTipoRecurso = StructuralObject.SetValidValue(value, "idTipoRecurso")
            Me.ReportPropertyChanged("idTipoRecurso")
        End Set
    End Property
    Private _idTipoRecurso As Nullable(Of Integer)
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property idTipoAviso() As Nullable(Of Integer)
        Get
            Return Me._idTipoAviso
        End Get
        Set
            Me.ReportPropertyChanging("idTipoAviso")
            Me._idTipoAviso = StructuralObject.SetValidValue(value, "idTipoAviso")
            Me.ReportPropertyChanged("idTipoAviso")
        End Set
    End Property
    Private _idTipoAviso As Nullable(Of Integer)
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=true),  _
     DataMemberAttribute()>  _
    Public Property MotivoRecurso() As String
        Get
            Return Me._MotivoRecurso
        End Get
        Set
            Me.ReportPropertyChanging("MotivoRecurso")
            Me._MotivoRecurso = StructuralObject.SetValidValue(value, true, "MotivoRecurso")
            Me.ReportPropertyChanged("MotivoRecurso")
        End Set
    End Property
    Private _MotivoRecurso As String
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property VisibleEnWeb() As Boolean
        Get
            Return Me._VisibleEnWeb
        End Get
        Set
            Me.ReportPropertyChanging("VisibleEnWeb")
            Me._VisibleEnWeb = StructuralObject.SetValidValue(value, "VisibleEnWeb")
            Me.ReportPropertyChanged("VisibleEnWeb")
        End Set
    End Property
    Private _VisibleEnWeb As Boolean
    
    #End Region
    
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposavisos", "tiposavisos")>  _
    Public Property tiposavisos() As tiposavisos
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of tiposavisos)("OFICINACONCURSOSModel.FK_modificaciones_tiposavisos", "tiposavisos").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of tiposavisos)("OFICINACONCURSOSModel.FK_modificaciones_tiposavisos", "tiposavisos").Value = value
        End Set
    End Property
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property tiposavisosReference() As EntityReference(Of tiposavisos)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of tiposavisos)("OFICINACONCURSOSModel.FK_modificaciones_tiposavisos", "tiposavisos")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of tiposavisos)("OFICINACONCURSOSModel.FK_modificaciones_tiposavisos", "tiposavisos", value)
            End If
        End Set
    End Property
    
    #End Region
    
End Class

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="usuarios"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class usuarios
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new usuarios object.
    '''</summary>
    '''<param name="idUsuario">Initial value of the idUsuario property.</param>
    '''<param name="nombre">Initial value of the Nombre property.</param>
    Public Shared Function Createusuarios(ByVal idUsuario As Integer, ByVal nombre As String) As usuarios
        Dim usuarios As New usuarios
        usuarios.idUsuario = idUsuario
        usuarios.Nombre = nombre
        Return usuarios
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idUsuario() As Integer
        Get
            Return Me._idUsuario
        End Get
        Set
            If (Me._idUsuario <> value) Then
                Me.ReportPropertyChanging("idUsuario")
                Me._idUsuario = StructuralObject.SetValidValue(value, "idUsuario")
                Me.ReportPropertyChanged("idUsuario")
            End If
        End Set
    End Property
    Private _idUsuario As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Nombre() As String
        Get
            Return Me._Nombre
        End Get
        Set
            Me.ReportPropertyChanging("Nombre")
            Me._Nombre = StructuralObject.SetValidValue(value, false, "Nombre")
            Me.ReportPropertyChanged("Nombre")
        End Set
    End Property
    Private _Nombre As String
    
    #End Region
    
End Class
