''' <summary>
''' The shop's ERP database on SQL Server: its configuration file, queries and the company data.
''' </summary>
Public Module BaseDatos
    ' The configuration file beside the program: server, database, user and password.
    Public Const ArchivoConfiguracionBD As String = "ConfigBD.json"

    ''' <summary>Reads the configuration file and sets BDServer, BDName and CadenaConex.</summary>
    Public Sub LeerArchivoConfiguracionBD()
        Dim config As JObject = JObject.Parse(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ArchivoConfiguracionBD)))
        BDServer = config.Value(Of String)("Servidor")
        BDName = config.Value(Of String)("BaseDatos")
        Dim cadena As New SqlConnectionStringBuilder With {
            .DataSource = BDServer,
            .InitialCatalog = BDName,
            .UserID = config.Value(Of String)("Usuario"),
            .Password = config.Value(Of String)("Clave")
        }
        CadenaConex = cadena.ConnectionString
    End Sub

    ''' <summary>Runs one SQL text and returns its rows; a failed query gives an empty table.</summary>
    Public Function HacerQuery(sql As String, cadena As String) As DataTable
        Try
            Dim tabla As New DataTable
            Using adaptador As New SqlDataAdapter(sql, cadena)
                adaptador.Fill(tabla)
            End Using
            Return tabla
        Catch ex As Exception
            Return New DataTable
        End Try
    End Function

    ''' <summary>True when a connection to the database opens.</summary>
    Public Function ProbarConexion(cadena As String) As Boolean
        Try
            Using conexion As New SqlConnection(cadena)
                conexion.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the company's name, the ERP's serial and the exchange rate from the ERP's one-row
    ''' company table. When nothing is read they stay as they were.
    ''' </summary>
    Public Sub BuscarDatosSaint()
        Dim datos As DataTable = HacerQuery("SELECT TOP 1 Descrip, NroSerial, Factor FROM SACONF", CadenaConex)
        If datos.Rows.Count > 0 Then
            NombreSaint = datos.Rows(0)("Descrip").ToString
            LicSaint = datos.Rows(0)("NroSerial").ToString
            Factor = datos.Rows(0)("Factor")
        End If
    End Sub

    ''' <summary>The licence web service's address, kept in the program's own table.</summary>
    Public Function BuscarUrlConex() As String
        Dim datos As DataTable = HacerQuery("SELECT TOP 1 UrlWeb FROM VysorConfig", CadenaConex)
        If datos.Rows.Count > 0 Then Return datos.Rows(0)("UrlWeb").ToString
        Return ""
    End Function
End Module
