' Stand-in for the maker's library tsl5, which no registry serves: only the members that
' bdOficinaConcursos calls, written from those calls. The database behind it is the local
' MariaDB that stands in for SQL Server.
Imports System.Data.Entity.Core.EntityClient
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Text
Imports MySql.Data.MySqlClient

Namespace tsl5.Enumeraciones
    Public Enum TipoBD
        SQLSERVER
    End Enum
End Namespace

Namespace tsl5.Datos
    ''' <summary>The settings of one database server.</summary>
    Public Class BBDD
        Public Property Servidor As String
        Public Property DataBase As String
        Public Property Usuario As String
        Public Property Password As String
        Public Property Puerto As Integer
        Public Property Tipo As tsl5.Enumeraciones.TipoBD
        Public Property SegundosTimeout As Integer
    End Class

    Public Class DatosSesionCliente
    End Class
End Namespace

Namespace tsl5
    Public Class bbdd
        ''' <summary>
        ''' The entity connection string of the model Modelo, whose .csdl, .ssdl and .msl are
        ''' embedded resources, on the given server. The maker's library decrypts the password
        ''' when PasswordClara is False; this stand-in decodes nothing and uses it as given.
        ''' </summary>
        Public Shared Function ObtieneEntityConnectionStringSQLServer(ByVal Datasource As String, ByVal Database As String, ByVal Usuario As String, ByVal Password As String, ByVal Modelo As String, ByVal PasswordClara As Boolean, ByVal Puerto As Integer, ByVal Timeout As Integer) As String
            Dim proveedor As New MySqlConnectionStringBuilder()
            proveedor.Server = Datasource
            proveedor.Port = CUInt(Puerto)
            proveedor.Database = Database
            proveedor.UserID = Usuario
            proveedor.Password = Password
            proveedor.ConnectionTimeout = CUInt(Timeout)
            Dim entidad As New EntityConnectionStringBuilder()
            entidad.Metadata = String.Format("res://*/{0}.csdl|res://*/{0}.ssdl|res://*/{0}.msl", Modelo)
            entidad.Provider = "MySql.Data.MySqlClient"
            entidad.ProviderConnectionString = proveedor.ConnectionString
            Return entidad.ConnectionString
        End Function
    End Class

    Public Class crypt
        ''' <summary>The SHA-1 of the text's UTF-8 bytes, in lower-case hex.</summary>
        Public Shared Function SHA1(ByVal texto As String) As String
            Using sha As New SHA1Managed()
                Return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(texto))).Replace("-", "").ToLowerInvariant()
            End Using
        End Function
    End Class
End Namespace

Namespace tsl5.Extensiones
    Public Module StringExtensions
        ''' <summary>Sentence case: the first letter of the text upper, the rest lower.</summary>
        <Extension()>
        Public Function PrimeraLetraFraseMayusculas(ByVal texto As String) As String
            If String.IsNullOrEmpty(texto) Then Return texto
            Return texto.Substring(0, 1).ToUpper() & texto.Substring(1).ToLower()
        End Function

        ''' <summary>The first letter of each word upper, the rest lower.</summary>
        <Extension()>
        Public Function PrimeraLetraMayusculas(ByVal texto As String) As String
            If String.IsNullOrEmpty(texto) Then Return texto
            Return Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(texto.ToLower())
        End Function
    End Module
End Namespace
