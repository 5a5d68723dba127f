Imports System.Configuration
Imports bdOficinaConcursos

''' <summary>
''' Uses the library as its programs do: Ejemplo TITLE [SCOPE] [DESCRIPTOR] [NOTICE ...] stores a
''' publication ready to send, with one visible modification per notice, and prints what the
''' library computes from it when read back.
''' </summary>
Module Ejemplo

    ''' <summary>
    ''' The connection settings are written into the object that ObtieneCBD returns. UtilidadesTests
    ''' shows that later calls without arguments hand back that same instance, and NuevaConexion()
    ''' without settings connects with it. Main returns 0 after printing, or 1 when the title is
    ''' refused.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        Dim ajustes = ConfigurationManager.AppSettings
        Dim servidor = Utilidades.ObtieneCBD()
        servidor.Servidor = ajustes("Servidor")
        servidor.Puerto = CInt(ajustes("Puerto"))
        servidor.DataBase = ajustes("DataBase")
        servidor.Usuario = ajustes("Usuario")
        servidor.Password = ajustes("Password")
        Utilidades.idUsuario = CInt(ajustes("idUsuario"))

        ' ElementAtOrDefault gives Nothing for an absent argument, so scope, descriptor and
        ' notices are optional. A missing title reaches Createpublicaciones as Nothing, which
        ' throws ConstraintException (EntidadesTests checks this) and ends in exit code 1.
        Dim ambito = args.ElementAtOrDefault(1), descriptor = args.ElementAtOrDefault(2)
        Dim idPublicacion As Integer
        ' With ConEventos the save fills FechaAlta, and fills idUsuario when it is unset. A
        ' context opened without events leaves both Nothing.
        Using bd = Utilidades.NuevaConexion(ConEventos:=True)
            Dim p As publicaciones
            Try
                p = publicaciones.Createpublicaciones(0, args.ElementAtOrDefault(0), "Ejemplo", "Ejemplo", publicaciones.CircularENUM.NINGUNA, True, False, publicaciones.TipoPublicacionEnum.GENERAL)
            Catch ex As ConstraintException
                Console.Error.WriteLine(ex.Message)
                Return 1
            End Try
            ' p.Usuario reads the name from the usuarios table, so the current user's row is added
            ' when absent; without it the printed Usuario would be empty.
            If Not bd.usuarios.Any(Function(x) x.idUsuario = Utilidades.idUsuario) Then
                bd.usuarios.AddObject(usuarios.Createusuarios(Utilidades.idUsuario, ajustes("NombreUsuario")))
            End If
            If ambito IsNot Nothing Then
                ' An existing scope with the same text is reused; otherwise a new one takes the
                ' highest id plus one. Max over Integer? is Nothing on an empty table, so the
                ' first id is 1; with ids 1 to 4 the new one is 5.
                p.ambitos = If(bd.ambitos.FirstOrDefault(Function(x) x.Descripcion = ambito),
                               ambitos.Createambitos(If(bd.ambitos.Max(Function(x) CType(x.idAmbito, Integer?)), 0) + 1, ambito))
            End If
            If descriptor IsNot Nothing Then
                p.descriptores = If(bd.descriptores.FirstOrDefault(Function(x) x.Descripcion = descriptor),
                                    descriptores.Createdescriptores(If(bd.descriptores.Max(Function(x) CType(x.idDescriptor, Integer?)), 0) + 1, descriptor))
            End If
            ' The counter is computed once before the loop because new types are not in the table
            ' until SaveChanges, so Max would not see them. Each created type advances it: with
            ' max 7, notices "A" and "B" get 8 and 9.
            Dim siguienteAviso = If(bd.tiposavisos.Max(Function(x) CType(x.idTipoAviso, Integer?)), 0) + 1
            For Each aviso In args.Skip(3)
                Dim modificacion = modificaciones.Createmodificaciones(0, 0, True)
                ' The lookup queries the database only, not the types created earlier in this
                ' loop, so a notice name repeated on the command line that is not yet stored gets
                ' a new type each time.
                modificacion.tiposavisos = bd.tiposavisos.FirstOrDefault(Function(x) x.Aviso = aviso)
                If modificacion.tiposavisos Is Nothing Then
                    modificacion.tiposavisos = tiposavisos.Createtiposavisos(siguienteAviso, aviso)
                    siguienteAviso += 1
                End If
                p.modificaciones.Add(modificacion)
            Next
            ' Setting True also stamps FechaListoEnvio with the current time, printed at the end.
            p.ListoParaEnvio = True
            bd.publicaciones.AddObject(p)
            bd.SaveChanges()
            ' The id is generated by the database and known only after SaveChanges; the second
            ' context needs it to find the row.
            idPublicacion = p.idPublicacion
        End Using

        ' A fresh context reads the stored row, so the printed values come from the database
        ' rather than from the objects built above.
        Using bd = Utilidades.NuevaConexion()
            Dim p = bd.publicaciones.Single(Function(x) x.idPublicacion = idPublicacion)
            Console.WriteLine("TituloExtendido: " & p.TituloExtendido)
            Console.WriteLine("TituloExtendidoWeb: " & p.TituloExtendidoWeb)
            Console.WriteLine("listaModificaciones: " & p.listaModificaciones)
            Console.WriteLine("ContieneModificaciones: " & p.ContieneModificaciones)
            Console.WriteLine("AmbitoPrimeraMayus: " & p.AmbitoPrimeraMayus)
            Console.WriteLine("DescriptorPrimeraMayus: " & p.DescriptorPrimeraMayus)
            Console.WriteLine("EnlaceWeb: " & p.EnlaceWeb)
            Console.WriteLine("ListoParaEnvio: " & p.ListoParaEnvio & " " & p.FechaListoEnvio)
            Console.WriteLine("FechaAlta: " & p.FechaAlta)
            Console.WriteLine("Usuario: " & p.Usuario)
            Console.WriteLine("AhoraSqlServer: " & Utilidades.AhoraSqlServer(bd))
        End Using
        Return 0
    End Function

End Module
