''' <summary>The entities and their display properties, on entities built in memory.</summary>
Public Class EntidadesTests

    Private Shared Function Publicacion() As publicaciones
        ' Id 42 matches the publication id the Modificacion helper gives its rows. The title "T"
        ' keeps the expected strings short, and no context is involved.
        Return publicaciones.Createpublicaciones(42, "T", "Convocante", "Fuente", publicaciones.CircularENUM.NINGUNA, True, False, publicaciones.TipoPublicacionEnum.GENERAL)
    End Function

    Private Shared Function Modificacion(id As Integer, visible As Boolean, motivo As String, Optional aviso As tiposavisos = Nothing) As modificaciones
        ' The notice is set both as foreign key and as navigation, so the display properties work
        ' without a context.
        Dim m = modificaciones.Createmodificaciones(id, 42, visible)
        m.MotivoRecurso = motivo
        If aviso IsNot Nothing Then
            m.idTipoAviso = aviso.idTipoAviso
            m.tiposavisos = aviso
        End If
        Return m
    End Function

    <Fact>
    Public Sub RequiredPropertiesRefuseNothing()
        ' Creation rejects Nothing for a required text at once, which lets Ejemplo refuse a
        ' missing title.
        Assert.ThrowsAny(Of ConstraintException)(Function() publicaciones.Createpublicaciones(1, Nothing, "C", "F", publicaciones.CircularENUM.NINGUNA, True, False, publicaciones.TipoPublicacionEnum.GENERAL))
        Assert.ThrowsAny(Of ConstraintException)(Function() ambitos.Createambitos(1, Nothing))
    End Sub

    <Fact>
    Public Sub TitleWithVisibleNoticesNewestFirst()
        Dim p = Publicacion()
        p.modificaciones.Add(Modificacion(3, True, "x", tiposavisos.Createtiposavisos(1, "A")))
        p.modificaciones.Add(Modificacion(5, True, "y", tiposavisos.Createtiposavisos(2, "B")))
        ' Visible modifications appear newest id first: 5 ("y", notice B) before 3 ("x", notice
        ' A). TituloExtendido appends each reason plus a newline. The web title appends " - " and
        ' a ColorAviso span per notice, and listaModificaciones wraps each notice in <p>.
        Assert.Equal("Ty" & vbNewLine & "x" & vbNewLine, p.TituloExtendido)
        Assert.Equal("T - <span class=""ColorAviso"">B</span> - <span class=""ColorAviso"">A</span>", p.TituloExtendidoWeb)
        Assert.Equal("<p>B</p><p>A</p>", p.listaModificaciones)
        Assert.True(p.ContieneModificaciones)
    End Sub

    <Fact>
    Public Sub HiddenModificationsAndOnesWithoutNoticeAddNothing()
        Dim p = Publicacion()
        Assert.Equal("T", p.TituloExtendido)
        Assert.Equal("T", p.TituloExtendidoWeb)
        Assert.False(p.ContieneModificaciones)
        p.modificaciones.Add(Modificacion(1, False, "oculta", tiposavisos.Createtiposavisos(1, "A")))
        p.modificaciones.Add(Modificacion(2, True, "sin aviso"))
        ' The hidden modification adds nothing anywhere. The visible one without a notice adds its
        ' reason to TituloExtendido but nothing to the web forms, while ContieneModificaciones
        ' still turns true.
        Assert.Equal("Tsin aviso" & vbNewLine, p.TituloExtendido)
        Assert.Equal("T", p.TituloExtendidoWeb)
        Assert.Equal("", p.listaModificaciones)
        Assert.True(p.ContieneModificaciones)
    End Sub

    <Fact>
    Public Sub ScopeAndDescriptorWithTheirCapitalisedForms()
        Dim p = Publicacion()
        p.idAmbito = 1
        p.ambitos = ambitos.Createambitos(1, "ÁMBITO nacional")
        p.idDescriptor = 2
        p.descriptores = descriptores.Createdescriptores(2, "concurso DE ideas")
        Assert.Equal("ÁMBITO nacional", p.Ambito)
        ' The scope is sentence cased ("ÁMBITO nacional" becomes "Ámbito nacional"), while the
        ' descriptor below is title cased word by word.
        Assert.Equal("Ámbito nacional", p.AmbitoPrimeraMayus)
        Assert.Equal("concurso DE ideas", p.Descriptor)
        Assert.Equal("Concurso De Ideas", p.DescriptorPrimeraMayus)
    End Sub

    <Fact>
    Public Sub NoScopeOrDescriptorGivesEmptyText()
        Dim p = Publicacion()
        ' Without related rows every form is the empty string, not Nothing.
        Assert.Equal("", p.Ambito)
        Assert.Equal("", p.AmbitoPrimeraMayus)
        Assert.Equal("", p.Descriptor)
        Assert.Equal("", p.DescriptorPrimeraMayus)
    End Sub

    <Fact>
    Public Sub WebLinkCarriesTheIdAndItsHash()
        ' The link is the id, "&cl=", then a 40-digit lower-case hex digest. The expected text
        ' pins that digest, so changing what is hashed fails here.
        Assert.Equal("42&cl=28aa347d19d90caf245de571af356f3f23d77d7d", Publicacion().EnlaceWeb)
    End Sub

    <Fact>
    Public Sub ReadyToSendKeepsTheFirstDateAndFalseClearsIt()
        Dim p = Publicacion()
        Assert.False(p.ListoParaEnvio)
        p.ListoParaEnvio = True
        Dim primera = p.FechaListoEnvio
        Assert.True(p.ListoParaEnvio)
        Assert.True(Math.Abs((primera.Value - Now).TotalMinutes) < 1)
        ' The pause makes a second stamp differ, so the equality below proves the first date is
        ' kept.
        Threading.Thread.Sleep(20)
        p.ListoParaEnvio = True
        Assert.Equal(primera, p.FechaListoEnvio)
        ' False clears the date as well, so a later True stamps it anew.
        p.ListoParaEnvio = False
        Assert.Null(p.FechaListoEnvio)
        Assert.False(p.ListoParaEnvio)
    End Sub

    <Fact>
    Public Sub ImageFileIsTheSecondFileReference()
        Dim p = Publicacion()
        Dim imagen = ficheros.Createficheros(7, publicaciones.TipoFicheroENUM.IMAGEN)
        p.FicheroImagen = imagen
        ' The image is held in the ficheros1 reference; ficheros stays free for the HTML file that
        ' UtilidadesTests stores there.
        Assert.Same(imagen, p.ficheros1)
        Assert.Null(p.ficheros)
        Assert.Same(imagen, p.FicheroImagen)
    End Sub

End Class
