' Defines three Entity Framework lookup entities. Each pairs an integer key and a required text
' with a collection of related modificaciones. A shared Utilidades class holds session-wide state
' and the database helpers. The ObtieneCBD* methods fill or build a tsl5.Datos.BBDD with
' connection settings, and NuevaConexion passes those to the private Conectar, which builds an
' OFICINACONCURSOSEntities context; NuevaConexion then sets a 600-second command timeout and the
' client IP. The shared bdOC must be set, normally by ObtieneCBD, ObtieneCBDInt or
' ObtieneCBDEnCOAS, before the parameterless NuevaConexion, ListaUsuarios, or AhoraSqlServer
' without a context can work. The first connection made while ip is empty stores the client
' address there, and later connections reuse it.
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization
Imports System.Reflection

''' <summary>
''' Lookup entity keyed by idTipoAviso; its attributes map it to the tiposavisos type of the
''' OFICINACONCURSOSModel conceptual model and let it serialize as a data contract that preserves
''' object references.
''' </summary>
<Serializable(), _
 DataContractAttribute(IsReference:=True), _
 EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="tiposavisos")> _
Public Class tiposavisos
    Inherits EntityObject
    #Region "Factory Method"

    ''' <summary>
    ''' Create a new tiposavisos object.
    ''' </summary>
    ''' <param name="idTipoAviso">Initial value of the idTipoAviso property.</param>
    ''' <param name="aviso">Initial value of the Aviso property.</param>
    Public Shared Function Createtiposavisos(ByVal idTipoAviso As Int32, ByVal aviso As String) As tiposavisos
        ' Values go through the property setters, not the fields, so change notification and the
        ' non-null check on Aviso run; a Nothing aviso makes the factory throw before returning.
        Dim tiposavisos As New tiposavisos()
        tiposavisos.idTipoAviso = idTipoAviso
        tiposavisos.Aviso = aviso
        Return tiposavisos
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
     DataMemberAttribute()> _
    Public Property idTipoAviso() As Int32
        Get
            Return Me._idTipoAviso
        End Get
        Set(ByVal value As Int32)
            ' Assigning the same key is a no-op, so no change events fire and the state manager
            ' never sees a spurious key modification.
            If Me._idTipoAviso <> value Then
                Me.ReportPropertyChanging("idTipoAviso")
                ' For an Int32, SetValidValue returns the value unchanged; the call exists only to
                ' match the pattern of the other setters.
                Me._idTipoAviso = StructuralObject.SetValidValue(value, "idTipoAviso")
                Me.ReportPropertyChanged("idTipoAviso")
            End If
        End Set
    End Property
    Private _idTipoAviso As Int32

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
     DataMemberAttribute()> _
    Public Property Aviso() As String
        Get
            Return Me._Aviso
        End Get
        Set(ByVal value As String)
            ' Unlike the key setter there is no equality check, so assigning the current text
            ' still raises both change events.
            Me.ReportPropertyChanging("Aviso")
            ' False marks the property as non-nullable, so assigning Nothing throws and the field
            ' keeps its old value.
            Me._Aviso = StructuralObject.SetValidValue(value, False, "Aviso")
            Me.ReportPropertyChanged("Aviso")
        End Set
    End Property
    Private _Aviso As String

    #End Region

    #Region "Navigation Properties"

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <XmlIgnoreAttribute(), _
     SoapIgnoreAttribute(), _
     DataMemberAttribute(), _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposavisos", "modificaciones")> _
    Public Property modificaciones() As EntityCollection(Of modificaciones)
        Get
            ' The collection is owned by the entity's RelationshipManager and found by the
            ' relationship name plus the "modificaciones" target role; the same instance comes
            ' back on each call for a given entity.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_tiposavisos", "modificaciones")
        End Get
        Set(ByVal value As EntityCollection(Of modificaciones))
            ' Assigning Nothing is ignored and leaves the current collection in place; only a real
            ' collection is handed to InitializeRelatedCollection.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_tiposavisos", "modificaciones", value)
            End If
        End Set
    End Property

    #End Region

End Class

''' <summary>
''' No documentation available.
''' </summary>
<Serializable(), _
 DataContractAttribute(IsReference:=True), _
 EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="tiposmodificaciones")> _
Public Class tiposmodificaciones
    Inherits EntityObject
    #Region "Factory Method"

    ''' <summary>
    ''' Create a new tiposmodificaciones object.
    ''' </summary>
    ''' <param name="idTipo">Initial value of the idTipo property.</param>
    ''' <param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function Createtiposmodificaciones(ByVal idTipo As Int32, ByVal descripcion As String) As tiposmodificaciones
        ' Same construction as Createtiposavisos: the setters run, so a Nothing descripcion
        ' throws.
        Dim tiposmodificaciones As New tiposmodificaciones()
        tiposmodificaciones.idTipo = idTipo
        tiposmodificaciones.Descripcion = descripcion
        Return tiposmodificaciones
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
     DataMemberAttribute()> _
    Public Property idTipo() As Int32
        Get
            Return Me._idTipo
        End Get
        Set(ByVal value As Int32)
            ' Same guard as idTipoAviso: an unchanged key raises no events.
            If Me._idTipo <> value Then
                Me.ReportPropertyChanging("idTipo")
                Me._idTipo = StructuralObject.SetValidValue(value, "idTipo")
                Me.ReportPropertyChanged("idTipo")
            End If
        End Set
    End Property
    Private _idTipo As Int32

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set(ByVal value As String)
            ' Raises the change events on every assignment; SetValidValue with False rejects
            ' Nothing.
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, False, "Descripcion")
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String

    #End Region

    #Region "Navigation Properties"

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <XmlIgnoreAttribute(), _
     SoapIgnoreAttribute(), _
     DataMemberAttribute(), _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposmodificaciones", "modificaciones")> _
    Public Property modificaciones() As EntityCollection(Of modificaciones)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_tiposmodificaciones", "modificaciones")
        End Get
        Set(ByVal value As EntityCollection(Of modificaciones))
            ' Assigning Nothing leaves the existing related collection untouched.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_tiposmodificaciones", "modificaciones", value)
            End If
        End Set
    End Property

    #End Region

End Class

''' <summary>
''' No documentation available.
''' </summary>
<Serializable(), _
 DataContractAttribute(IsReference:=True), _
 EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="tiposrecursos")> _
Public Class tiposrecursos
    Inherits EntityObject
    #Region "Factory Method"

    ''' <summary>
    ''' Create a new tiposrecursos object.
    ''' </summary>
    ''' <param name="idTipoRecurso">Initial value of the idTipoRecurso property.</param>
    ''' <param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function Createtiposrecursos(ByVal idTipoRecurso As Int32, ByVal descripcion As String) As tiposrecursos
        ' Built through the setters, so change tracking and the non-null rule for Descripcion
        ' apply from the start.
        Dim tiposrecursos As New tiposrecursos()
        tiposrecursos.idTipoRecurso = idTipoRecurso
        tiposrecursos.Descripcion = descripcion
        Return tiposrecursos
    End Function

    #End Region

    #Region "Primitive Properties"

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False), _
     DataMemberAttribute()> _
    Public Property idTipoRecurso() As Int32
        Get
            Return Me._idTipoRecurso
        End Get
        Set(ByVal value As Int32)
            ' An unchanged key is skipped, so no change notification is raised.
            If Me._idTipoRecurso <> value Then
                Me.ReportPropertyChanging("idTipoRecurso")
                Me._idTipoRecurso = StructuralObject.SetValidValue(value, "idTipoRecurso")
                Me.ReportPropertyChanged("idTipoRecurso")
            End If
        End Set
    End Property
    Private _idTipoRecurso As Int32

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False), _
     DataMemberAttribute()> _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set(ByVal value As String)
            ' Reports a change even when the new text equals the old one; Nothing is rejected by
            ' SetValidValue.
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, False, "Descripcion")
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String

    #End Region

    #Region "Navigation Properties"

    ''' <summary>
    ''' No Metadata Documentation available.
    ''' </summary>
    <XmlIgnoreAttribute(), _
     SoapIgnoreAttribute(), _
     DataMemberAttribute(), _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_modificaciones_tiposrecursos", "modificaciones")> _
    Public Property modificaciones() As EntityCollection(Of modificaciones)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_tiposrecursos", "modificaciones")
        End Get
        Set(ByVal value As EntityCollection(Of modificaciones))
            ' Assigning Nothing does nothing; any other value is attached through the relationship
            ' manager.
            If (Not (value) Is Nothing) Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of modificaciones)("OFICINACONCURSOSModel.FK_modificaciones_tiposrecursos", "modificaciones", value)
            End If
        End Set
    End Property

    #End Region

End Class

''' <summary>
''' Process-wide shared state and helpers: current user and session data, the active connection
''' settings in bdOC, the cached client IP and user list, plus factories for
''' OFICINACONCURSOSEntities contexts.
''' </summary>
Public Class Utilidades
    Public Shared el As EventLog
    Public Shared DirectorioLogs As String

    ''' <summary>
    ''' Connection settings read by the parameterless NuevaConexion and by AhoraSqlServer; they stay
    ''' Nothing until one of the ObtieneCBD methods that assign the shared field runs.
    ''' </summary>
    Public Shared Property bdOC As tsl5.Datos.BBDD
    Public Shared idSesion As Integer

    Public Shared Property dsc As New tsl5.Datos.DatosSesionCliente
    Public Shared Property Usuario As String
    Public Shared Property idUsuario As Integer
    Public Shared Property CodigoUsuario As String
    ''' <summary>
    ''' Nullable so that "no person" stays distinct from an id of 0.
    ''' </summary>
    Public Shared Property idPersona As Integer? = Nothing
    Public Shared Property idDepartamentos As List(Of Integer)
    ''' <summary>
    ''' Starts as an empty list, whereas idDepartamentos starts as Nothing until it is assigned.
    ''' </summary>
    Public Shared Property DepartamentosAutorizadosRS As New List(Of Integer)
    Public Shared Property PermisoConfidenciales As Boolean

    ''' <summary>
    ''' Client IP cached by the first NuevaConexion call that finds it empty; once set, it is copied
    ''' to every new context instead of being looked up again.
    ''' </summary>
    Public Shared Property ip As String

    ''' <summary>
    ''' The usuarios table, read once through NuevaConexion() on first use and kept for the
    ''' process.
    ''' </summary>
    Public Shared ReadOnly Property ListaUsuarios As List(Of usuarios)
        Get
            ' Filled only once; later changes to the usuarios table are not seen until the process
            ' restarts.
            If _ListaUsuarios Is Nothing Then
                Using bd = NuevaConexion()
                    ' ToList runs the query before the Using block disposes the context, so the
                    ' list holds materialized objects.
                    _ListaUsuarios = bd.usuarios.ToList
                End Using
            End If
            Return _ListaUsuarios
        End Get
    End Property
    Private Shared _ListaUsuarios As List(Of usuarios)

    ''' <summary>
    ''' Overload for an explicit BBDD, independent of bdOC; unlike the other overload it never hooks
    ''' the SavingChanges handler or sets Aplicacion.
    ''' </summary>
    Public Shared Function NuevaConexion(ByVal bd As tsl5.Datos.BBDD, Optional ByVal AbrirConexion As Boolean = False) As OFICINACONCURSOSEntities
        Try
            Dim cnn = Utilidades.Conectar(bd.Servidor, bd.DataBase, bd.Usuario, bd.Password, bd.Puerto, AbrirConexion:=AbrirConexion)
            ' Uses the cached ip when there is one; otherwise asks the new context for the client
            ' IP, and the lines below store that result for later calls.
            cnn.ip = If(ip = "", cnn.ObtieneIPCliente, ip)
            cnn.CommandTimeout = 600

            If ip = "" Then
                ip = cnn.ip
            End If

            Return cnn
        Catch ex As Exception
            ' Rewraps with the same message and keeps the original as InnerException, so callers
            ' see a plain Exception whatever failed.
            Throw New Exception(ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds a context from the shared bdOC; with ConEventos the GuardandoCambios handler runs
    ''' whenever this context saves, and Aplicacion is stored on the context as given, even Nothing.
    ''' </summary>
    Public Shared Function NuevaConexion(Optional ByVal AbrirConexion As Boolean = False, Optional ConEventos As Boolean = False, Optional Aplicacion As tsWPF.tsUserControl = Nothing) As OFICINACONCURSOSEntities
        Try
            Dim bd = Utilidades.Conectar(bdOC.Servidor, bdOC.DataBase, bdOC.Usuario, bdOC.Password, bdOC.Puerto, AbrirConexion:=AbrirConexion)
            If ConEventos Then
                ' Each call creates a fresh context, so the handler is attached once per context
                ' and never stacks.
                AddHandler bd.SavingChanges, AddressOf OFICINACONCURSOSEntities.GuardandoCambios
            End If
            bd.Aplicacion = Aplicacion
            bd.CommandTimeout = 600
            bd.ip = If(ip = "", bd.ObtieneIPCliente, ip)
            If ip = "" Then
                ip = bd.ip
            End If
            Return bd
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Defaults to port 1433 and to opening the connection immediately, but both NuevaConexion
    ''' overloads pass their own AbrirConexion, whose default is False.
    ''' </summary>
    Private Shared Function Conectar(ByVal Datasource As String, _
                                      ByVal Database As String, _
                                      ByVal Usuario As String, _
                                      ByVal Password As String, _
                                      Optional ByVal Puerto As Integer = 1433, _
                                      Optional ByVal PasswordClara As Boolean = False, _
                                      Optional ByVal AbrirConexion As Boolean = True) As OFICINACONCURSOSEntities

        Dim cnn As OFICINACONCURSOSEntities
        'con un try catch retornábamos conexión nula y daba error más adelante, así devolvemos la excepción que se produce
        Try
            ' The tsl5 helper assembles the Entity Framework connection string from the separate
            ' server, database, credential and port parts; PasswordClara is passed straight
            ' through.
            Dim cs = tsl5.bbdd.ObtieneEntityConnectionStringSQLServer(Datasource, _
                                                                      Database, _
                                                                      Usuario, _
                                                                      Password, _
                                                                      "bdOficinaConcursos", _
                                                                      PasswordClara, Puerto, 60)
            cnn = New OFICINACONCURSOSEntities(cs)
            ' When not opened here, the context opens and closes the store connection on its own
            ' around each command.
            If AbrirConexion Then cnn.Connection.Open()
            ' The 600-second timeout is set here and again by both callers, so a context from
            ' Conectar has it either way.
            cnn.CommandTimeout = 600
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        End Try
        Return cnn
    End Function

    ''' <summary>
    ''' Returns the database server's clock, so times from different client machines agree; the
    ''' given context is reused, otherwise a new one is built from bdOC.
    ''' </summary>
    Public Shared Function AhoraSqlServer(Optional ByVal bd As OFICINACONCURSOSEntities = Nothing) As Date
        Try
            If bd Is Nothing Then bd = NuevaConexion(bdOC, False)
            ' SYSDATETIME returns the server's local date and time, and First takes the single row
            ' of that one-value query.
            Return bd.ExecuteStoreQuery(Of Date)("select  SYSDATETIME() as Ahora").First
        Catch ex As Exception
            ' Any failure, including bdOC still being Nothing, falls back to the local machine's
            ' clock, so callers cannot tell which source they got.
            Return Now
        End Try
    End Function

    ''' <summary>
    ''' Sets the shared bdOC only when it is still Nothing; an existing configuration is returned
    ''' untouched.
    ''' </summary>
    Public Shared Function ObtieneCBDInt() As tsl5.Datos.BBDD
        If bdOC Is Nothing Then
            bdOC = New tsl5.Datos.BBDD
            bdOC.DataBase = "OFICINACONCURSOS"
            bdOC.Password = "<PASSWORD_INT>"
            bdOC.Usuario = "VDusuarioInt01"
            bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
            bdOC.Servidor = "203.0.113.21\VD"
            bdOC.Puerto = 14334
        End If
        Return bdOC
    End Function

    ''' <summary>
    ''' Like ObtieneCBDInt, this fills bdOC only on its first effective call; once bdOC is set,
    ''' later calls ignore both arguments and return the cached settings.
    ''' </summary>
    Public Shared Function ObtieneCBD(Optional ByVal desarrollo As Boolean = False, Optional ByVal FuerzaCOAS As Boolean = False) As tsl5.Datos.BBDD
        If bdOC Is Nothing Then
            bdOC = New tsl5.Datos.BBDD
            Dim args = System.Environment.GetCommandLineArgs()
            ' The local-directory test is checked first and wins unless FuerzaCOAS is True.
            If Not FuerzaCOAS AndAlso IO.Directory.Exists("c:\jalberen.tfs") Then
                bdOC.DataBase = "OFICINACONCURSOS"
                bdOC.Password = "<PASSWORD_INT>"
                bdOC.Usuario = "VDusuarioInt01"
                bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                bdOC.Servidor = "servidor1.example\VD"
                bdOC.Puerto = 2522
            ElseIf FuerzaCOAS OrElse (args.Length > 1 AndAlso args(1) = "coas") Then
                bdOC.DataBase = "OFICINACONCURSOS"
                bdOC.Password = "<PASSWORD_INT>"
                bdOC.Usuario = "VDusuarioInt01"
                bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                bdOC.Servidor = "servidor1.example\VD"
                bdOC.Puerto = 2522
            Else
                ' The default when no argument or another argument is given and the local
                ' directory is absent.
                bdOC.DataBase = "OFICINACONCURSOS"
                bdOC.Password = "<PASSWORD_INT>"
                bdOC.Usuario = "VDusuarioInt01"
                bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                bdOC.Servidor = "203.0.113.21\VD"
                bdOC.Puerto = 14334
            End If
        End If
        Return bdOC
    End Function

    ''' <summary>
    ''' The local bdOC shadows the shared field, so each call returns a new object and never changes
    ''' the shared settings.
    ''' </summary>
    Public Shared Function ObtieneCBDExt(Optional ByVal desarrollo As Boolean = False, Optional ByVal forzarcoas As Boolean = False) As tsl5.Datos.BBDD
        Dim bdOC As New tsl5.Datos.BBDD
        Dim args = System.Environment.GetCommandLineArgs()
        If IO.Directory.Exists("c:\jalberen.tfs") Then
            bdOC.DataBase = "OFICINACONCURSOS"
            bdOC.Password = "<PASSWORD_EXT>"
            bdOC.Usuario = "VDusuarioExt01"
            bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
            bdOC.Servidor = "servidor1.example\VD"
            bdOC.Puerto = 2522
        Else
            ' args.Length = 1 means no command-line arguments, which is treated like "coas"; any
            ' other first argument goes to the final Else.
            If args.Length = 1 OrElse (args.Length > 1 AndAlso args(1) = "coas") OrElse forzarcoas Then
                If forzarcoas Then
                    bdOC.DataBase = "OFICINACONCURSOS"
                    bdOC.Password = "<PASSWORD_EXT>"
                    bdOC.Usuario = "VDusuarioExt01"
                    bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                    bdOC.Servidor = "servidor1.example\VD"
                    bdOC.Puerto = 2522
                Else
                    ' Without forzarcoas, the presence of this local file selects the second
                    ' server and its credentials; otherwise the first server is used.
                    If IO.File.Exists("c:\ve\VisadoPDF.exe") Then
                        bdOC.DataBase = "OFICINACONCURSOS"
                        bdOC.Password = "<PASSWORD_EXT_LAN>"
                        bdOC.Usuario = "VDusuarioExt01"
                        bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                        bdOC.Servidor = "203.0.113.21\VD"
                        bdOC.Puerto = 14334
                    Else
                        bdOC.DataBase = "OFICINACONCURSOS"
                        bdOC.Password = "<PASSWORD_EXT>"
                        bdOC.Usuario = "VDusuarioExt01"
                        bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                        bdOC.Servidor = "servidor1.example\VD"
                        bdOC.Puerto = 2522
                    End If
                End If
            Else
                bdOC.DataBase = "OFICINACONCURSOS"
                bdOC.Password = "<PASSWORD_EXT_LAN>"
                bdOC.Usuario = "VDusuarioExt01"
                bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
                bdOC.Servidor = "203.0.113.21\VD"
                bdOC.Puerto = 14334
            End If
        End If
        ' Only this method sets SegundosTimeout on the settings object; the other ObtieneCBD
        ' methods leave it as it was.
        bdOC.SegundosTimeout = 600
        Return bdOC
    End Function

    ''' <summary>
    ''' Unlike the other methods, this one overwrites the settings on every call and reuses the
    ''' existing object, so code already holding bdOC sees the change.
    ''' </summary>
    Public Shared Function ObtieneCBDEnCOAS() As tsl5.Datos.BBDD
        If bdOC Is Nothing Then
            bdOC = New tsl5.Datos.BBDD
        End If
        bdOC.DataBase = "OFICINACONCURSOS"
        bdOC.Password = "<PASSWORD_INT>"
        bdOC.Usuario = "VDusuarioInt01"
        bdOC.Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER
        bdOC.Servidor = "203.0.113.21\VD"
        bdOC.Puerto = 14334
        Return bdOC
    End Function

    ''' <summary>
    ''' Finds the ObjectContext that tracks an entity, using only the entity itself.
    ''' </summary>
    Public Shared Function obtieneContexto(ByVal entity As EntityObject) As ObjectContext
        Dim relInfo As RelationshipManager = CType(entity, IEntityWithRelationships).RelationshipManager
        ' WrappedOwner is a non-public instance member of RelationshipManager, so it can only be
        ' reached through reflection; if GetProperty finds no such member it returns Nothing and
        ' the next line throws.
        Dim wrappedOwnerProperty As PropertyInfo = relInfo.GetType().GetProperty("WrappedOwner", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The Context member of the value read by reflection is resolved late-bound and then cast
        ' to ObjectContext.
        Return CType(wrappedOwnerProperty.GetValue(relInfo).Context, ObjectContext)
    End Function

End Class
