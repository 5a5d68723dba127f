Imports System.Configuration

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Utilidades: the settings it picks (never connected to), and what it does against the
''' local MariaDB that run.sh sets up, whose settings come from App.config.
''' </summary>
Public Class UtilidadesTests

    ''' <summary>
    ''' The optional port lets a test aim at a port where connecting fails, as port 1 does further
    ''' down.
    ''' </summary>
    Private Shared Function Local(Optional puerto As Integer = 0) As tsl5.Datos.BBDD
        Dim ajustes = ConfigurationManager.AppSettings
        Return New tsl5.Datos.BBDD With {.Servidor = ajustes("Servidor"), .DataBase = ajustes("DataBase"), .Usuario = ajustes("Usuario"), .Password = ajustes("Password"),
            .Puerto = If(puerto = 0, CInt(ajustes("Puerto")), puerto), .Tipo = tsl5.Enumeraciones.TipoBD.SQLSERVER}
    End Function

    ''' <summary>
    ''' Rows are inserted into a database that persists between runs, so explicit ids are drawn at
    ''' random to avoid clashing with keys left by earlier runs.
    ''' </summary>
    Private Shared ReadOnly Azar As New Random()

    Private Shared Function NuevaPublicacion(titulo As String) As publicaciones
        Return publicaciones.Createpublicaciones(0, titulo, "Convocante", "Fuente", publicaciones.CircularENUM.NINGUNA, True, False, publicaciones.TipoPublicacionEnum.GENERAL)
    End Function

    <Fact>
    Public Sub ObtieneCBDKeepsTheSettingsItPickedFirst()
        ' bdOC is shared static state that other tests also set, which is why the assembly
        ' disables parallel runs. It is cleared here so ObtieneCBD picks its settings again.
        Utilidades.bdOC = Nothing
        Dim primera = Utilidades.ObtieneCBD(FuerzaCOAS:=True)
        Assert.Equal("servidor1.example\VD", primera.Servidor)
        Assert.Equal(2522, primera.Puerto)
        Assert.Equal("OFICINACONCURSOS", primera.DataBase)
        ' Once settings are picked, both ObtieneCBD and ObtieneCBDInt return that instance
        ' unchanged, even though ObtieneCBDInt on its own picks another server, port and user, as
        ' shown after the next reset.
        Assert.Same(primera, Utilidades.ObtieneCBD())
        Assert.Same(primera, Utilidades.ObtieneCBDInt())
        Assert.Equal("servidor1.example\VD", primera.Servidor)

        Utilidades.bdOC = Nothing
        Dim interna = Utilidades.ObtieneCBDInt()
        Assert.Equal("203.0.113.21\VD", interna.Servidor)
        Assert.Equal(14334, interna.Puerto)
        Assert.Equal("VDusuarioInt01", interna.Usuario)
    End Sub

    <Fact>
    Public Sub ObtieneCBDEnCOASOverwritesTheSharedSettings()
        Utilidades.bdOC = Nothing
        Dim compartida = Utilidades.ObtieneCBD(FuerzaCOAS:=True)
        ' Unlike the getters above, ObtieneCBDEnCOAS returns the shared instance but overwrites
        ' its server and port with the internal ones.
        Assert.Same(compartida, Utilidades.ObtieneCBDEnCOAS())
        Assert.Equal("203.0.113.21\VD", compartida.Servidor)
        Assert.Equal(14334, compartida.Puerto)
    End Sub

    <Fact>
    Public Sub ObtieneCBDExtAlwaysBuildsANewObject()
        Utilidades.bdOC = Nothing
        Dim externa = Utilidades.ObtieneCBDExt(forzarcoas:=True)
        ' ObtieneCBDExt neither reads nor fills bdOC and builds a new object each call, with a
        ' 600-second timeout.
        Assert.Null(Utilidades.bdOC)
        Assert.NotSame(externa, Utilidades.ObtieneCBDExt(forzarcoas:=True))
        Assert.Equal("VDusuarioExt01", externa.Usuario)
        Assert.Equal("servidor1.example\VD", externa.Servidor)
        Assert.Equal(600, externa.SegundosTimeout)
    End Sub

    <Fact>
    Public Sub NuevaConexionOpensAContextFromGivenSettings()
        Using bd = Utilidades.NuevaConexion(Local(), AbrirConexion:=True)
            ' The context is opened with a 600-second command timeout and records the machine's
            ' ip, which is also kept in Utilidades.ip.
            Assert.Equal(ConnectionState.Open, bd.Connection.State)
            Assert.Equal(600, bd.CommandTimeout)
            Assert.False(String.IsNullOrEmpty(bd.ip))
            Assert.Equal(bd.ip, Utilidades.ip)
        End Using
    End Sub

    <Fact>
    Public Sub SaveEventsFillDateAndUserOfNewPublications()
        ' NuevaConexion without settings connects with bdOC, and the save events take the user
        ' from idUsuario.
        Utilidades.bdOC = Local()
        Utilidades.idUsuario = 77
        Dim aplicacion As New tsWPF.tsUserControl
        Using bd = Utilidades.NuevaConexion(ConEventos:=True, Aplicacion:=aplicacion)
            Assert.Same(aplicacion, bd.Aplicacion)
            Dim nueva = NuevaPublicacion("con eventos")
            Dim conUsuario = NuevaPublicacion("con usuario")
            conUsuario.idUsuario = 5
            bd.publicaciones.AddObject(nueva)
            bd.publicaciones.AddObject(conUsuario)
            bd.SaveChanges()
            Assert.True(Math.Abs((nueva.FechaAlta.Value - Now).TotalMinutes) < 1)
            Assert.Equal(77, nueva.idUsuario)
            ' The event fills idUsuario only where it is unset: 5 survives and the other
            ' publication gets 77.
            Assert.Equal(5, conUsuario.idUsuario)
        End Using
        Using bd = Utilidades.NuevaConexion()
            Dim nueva = NuevaPublicacion("sin eventos")
            bd.publicaciones.AddObject(nueva)
            bd.SaveChanges()
            ' The same save through a context without events leaves the date and the user Nothing.
            Assert.Null(nueva.FechaAlta)
            Assert.Null(nueva.idUsuario)
        End Using
    End Sub

    <Fact>
    Public Sub AhoraSqlServerGivesTheServerTimeOrTheLocalClock()
        Using bd = Utilidades.NuevaConexion(Local(), AbrirConexion:=True)
            ' A session time zone far from this machine's tells the server's time from the local one.
            bd.ExecuteStoreCommand("SET time_zone = '+13:00'")
            Dim ahora = Utilidades.AhoraSqlServer(bd)
            ' The session zone is reset because the open connection is still used for the
            ' assertion's context.
            bd.ExecuteStoreCommand("SET time_zone = DEFAULT")
            Assert.True(Math.Abs((ahora - Date.UtcNow.AddHours(13)).TotalMinutes) < 1)
        End Using
        Utilidades.bdOC = Local(puerto:=1)
        ' Port 1 makes connecting fail, so AhoraSqlServer without a context falls back to the
        ' local clock.
        Assert.True(Math.Abs((Utilidades.AhoraSqlServer() - Now).TotalMinutes) < 1)
    End Sub

    <Fact>
    Public Sub PublicationWithItsRelatedRowsIsStoredAndReadBack()
        Dim id = Azar.Next(1000000, 2000000000)
        Dim idPublicacion As Integer
        Using bd = Utilidades.NuevaConexion(Local())
            Dim p = NuevaPublicacion("Concurso")
            p.ambitos = ambitos.Createambitos(id, "NACIONAL")
            p.descriptores = descriptores.Createdescriptores(id, "concurso de ideas")
            Dim html = ficheros.Createficheros(0, publicaciones.TipoFicheroENUM.HTML)
            html.NombreFichero = "bases.html"
            ' The HTML file goes in ficheros and the image in FicheroImagen, so the two references
            ' are stored as separate rows.
            p.ficheros = html
            Dim imagen = ficheros.Createficheros(0, publicaciones.TipoFicheroENUM.IMAGEN)
            imagen.Fichero = New Byte() {1, 2, 3}
            p.FicheroImagen = imagen
            Dim visible = modificaciones.Createmodificaciones(0, 0, True)
            visible.tiposavisos = tiposavisos.Createtiposavisos(id, "Prórroga")
            p.modificaciones.Add(visible)
            Dim oculta = modificaciones.Createmodificaciones(0, 0, False)
            ' The hidden modification is stored too, but the read-back web title and list below
            ' show only "Prórroga".
            oculta.tiposavisos = tiposavisos.Createtiposavisos(id + 1, "Oculta")
            p.modificaciones.Add(oculta)
            ' Both case entries start with id 0; the check after reading back expects generated
            ' ids that rise in insert order.
            p.expedientepublicaciones.Add(expedientepublicaciones.Createexpedientepublicaciones(0, 0, "Entrada", Now, 1))
            p.expedientepublicaciones.Add(expedientepublicaciones.Createexpedientepublicaciones(0, 0, "Salida", Now, 1))
            Dim etiqueta = etiquetaspublicaciones.Createetiquetaspublicaciones(0, 0, 0)
            etiqueta.etiquetas = etiquetas.Createetiquetas(id, "arquitectura")
            etiqueta.publicaciones = p
            bd.publicaciones.AddObject(p)
            bd.SaveChanges()
            idPublicacion = p.idPublicacion
        End Using
        Using bd = Utilidades.NuevaConexion(Local())
            Dim p = bd.publicaciones.Single(Function(x) x.idPublicacion = idPublicacion)
            Assert.Equal("NACIONAL", p.Ambito)
            Assert.Equal("concurso de ideas", p.Descriptor)
            Assert.Equal("bases.html", p.ficheros.NombreFichero)
            Assert.Equal(New Byte() {1, 2, 3}, p.FicheroImagen.Fichero)
            Assert.Equal("Concurso - <span class=""ColorAviso"">Prórroga</span>", p.TituloExtendidoWeb)
            Assert.Equal("<p>Prórroga</p>", p.listaModificaciones)
            Dim expediente = p.expedientepublicaciones.OrderBy(Function(x) x.idExpediente).ToList()
            Assert.Equal({"Entrada", "Salida"}, expediente.Select(Function(x) x.Descripcion))
            Assert.True(expediente(0).idExpediente > 0 AndAlso expediente(1).idExpediente > expediente(0).idExpediente)
            ' The same case on another publication is another entry.
            Dim otra = expedientepublicaciones.Createexpedientepublicaciones(expediente(0).idExpediente, idPublicacion + 1, "Otra publicación", Now, 1)
            bd.expedientepublicaciones.Attach(otra)
            ' Attaching an entity whose key equals one already tracked would fail. Its success,
            ' and a state entry that is not the loaded row, mean the key does not rest on
            ' idExpediente alone.
            Assert.NotSame(expediente(0), bd.ObjectStateManager.GetObjectStateEntry(otra.EntityKey).Entity)
            ' The tag is reached through the link row, which was saved because the link pointed at
            ' p.
            Assert.Equal("arquitectura", bd.etiquetaspublicaciones.Single(Function(x) x.idPublicacion = idPublicacion).etiquetas.Descripcion)
        End Using
    End Sub

    <Fact>
    Public Sub UserNameComesFromTheUsersTable()
        Utilidades.bdOC = Local()
        Dim id = Azar.Next(1000000, 2000000000)
        Using bd = Utilidades.NuevaConexion()
            bd.usuarios.AddObject(usuarios.Createusuarios(id, "Ana"))
            bd.SaveChanges()
        End Using
        Dim p = NuevaPublicacion("T")
        p.idUsuario = id
        ' p belongs to no context, so the name is looked up through the bdOC settings. An unknown
        ' id gives the empty string.
        Assert.Equal("Ana", p.Usuario)
        p.idUsuario = -1
        Assert.Equal("", p.Usuario)
    End Sub

    <Fact>
    Public Sub ObtieneContextoGivesTheContextOfAnEntity()
        Using bd = Utilidades.NuevaConexion(Local())
            bd.usuarios.AddObject(usuarios.Createusuarios(Azar.Next(1000000, 2000000000), "Luis"))
            bd.SaveChanges()
            ' obtieneContexto returns the very context that tracks the queried entity.
            Assert.Same(bd, Utilidades.obtieneContexto(bd.usuarios.First()))
        End Using
    End Sub

End Class
