' Stand-in for SQL Server, for tries and tests only: the shop's SQL Server can't be had here.
' It listens on 127.0.0.1, speaks the part of TDS that System.Data.SqlClient uses (PRELOGIN,
' LOGIN7 and SQL batches), serves each connection on its own thread and hands each statement to
' SQLite, after rewriting the T-SQL that the program sends: TOP n, GETDATE(), the dbo. prefix and
' FN_ADM_PRICETAXPRD.
' Use: mono ServidorSql.exe <port> <schema-and-data .sql file>
Module Programa
    ''' <summary>
    ''' All connections share one in-memory SQLite database, filled from the .sql file before the
    ''' listener starts and lost when the process ends. Atender reads each TDS message whole and
    ''' builds the full reply with the token helpers, then Enviar cuts it into packets. Unlike SQL
    ''' Server, the lock in Ejecutar runs statements from every connection one at a time.
    ''' </summary>
    Private Const TamanoPaquete As Integer = 4096
    ' Latin1_General_CI_AS
    Private ReadOnly Intercalacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly Base As New SqliteConnection("Data Source=:memory:")

    Sub Main(args As String())
        Base.Open()
        Using comando As New SqliteCommand(File.ReadAllText(args(1)), Base)
            comando.ExecuteNonQuery()
        End Using
        Dim oyente As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        oyente.Start()
        Console.WriteLine("ServidorSql: 127.0.0.1:" & args(0))
        Do
            Dim cliente As TcpClient = oyente.AcceptTcpClient()
            Dim hilo As New Thread(Sub() Atender(cliente)) With {.IsBackground = True}
            hilo.Start()
        Loop
    End Sub

    Private Sub Atender(cliente As TcpClient)
        Try
            Using cliente
                Dim flujo As NetworkStream = cliente.GetStream()
                Dim tipo As Byte
                Dim mensaje As Byte() = LeerMensaje(flujo, tipo)
                While mensaje IsNot Nothing
                    Select Case tipo
                        Case &H12
                            Enviar(flujo, RespuestaPrelogin())
                        Case &H10
                            Enviar(flujo, RespuestaLogin(mensaje))
                        Case &H1
                            ' ALL_HEADERS first: its total length is its first four bytes.
                            Dim inicio As Integer = BitConverter.ToInt32(mensaje, 0)
                            Enviar(flujo, Ejecutar(Encoding.Unicode.GetString(mensaje, inicio, mensaje.Length - inicio)))
                        Case &H6
                            ' Attention: the answer is a DONE with DONE_ATTN.
                            Enviar(flujo, Done(&H20, 0))
                        Case Else
                            Enviar(flujo, ErrorTds("Tipo de mensaje TDS no soportado: " & tipo))
                    End Select
                    mensaje = LeerMensaje(flujo, tipo)
                End While
            End Using
        Catch ex As IOException
            ' The client closed the connection.
        End Try
    End Sub

    ' One message: the payloads of its packets up to the one whose status marks the last.
    Private Function LeerMensaje(flujo As Stream, ByRef tipo As Byte) As Byte()
        Dim mensaje As New MemoryStream
        Dim cabecera(7) As Byte
        Do
            If Not LeerExacto(flujo, cabecera) Then Return Nothing
            tipo = cabecera(0)
            Dim datos(((CInt(cabecera(2)) << 8) Or cabecera(3)) - 9) As Byte
            If Not LeerExacto(flujo, datos) Then Return Nothing
            mensaje.Write(datos, 0, datos.Length)
        Loop Until (cabecera(1) And 1) = 1
        Return mensaje.ToArray
    End Function

    Private Function LeerExacto(flujo As Stream, destino As Byte()) As Boolean
        Dim leidos As Integer = 0
        While leidos < destino.Length
            Dim n As Integer = flujo.Read(destino, leidos, destino.Length - leidos)
            If n = 0 Then Return False
            leidos += n
        End While
        Return True
    End Function

    ' A tabular result (type 0x04), cut into packets of the negotiated size.
    Private Sub Enviar(flujo As Stream, datos As Byte())
        Dim posicion As Integer = 0
        Dim numero As Integer = 1
        Do
            Dim trozo As Integer = Math.Min(TamanoPaquete - 8, datos.Length - posicion)
            Dim paquete(trozo + 7) As Byte
            paquete(0) = &H4
            paquete(1) = If(posicion + trozo = datos.Length, CByte(1), CByte(0))
            paquete(2) = CByte((trozo + 8) >> 8)
            paquete(3) = CByte((trozo + 8) And &HFF)
            paquete(6) = CByte(numero And &HFF)
            Array.Copy(datos, posicion, paquete, 8, trozo)
            flujo.Write(paquete, 0, paquete.Length)
            posicion += trozo
            numero += 1
        Loop While posicion < datos.Length
    End Sub

    Private Function RespuestaPrelogin() As Byte()
        ' Options 0 to 4 in order: VERSION, ENCRYPTION (2: not supported), INSTOPT, THREADID, MARS (off).
        Dim valores As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim cabecera As New MemoryStream
        Dim datos As New MemoryStream
        For opcion As Integer = 0 To valores.Length - 1
            Dim desplazamiento As Integer = valores.Length * 5 + 1 + CInt(datos.Length)
            cabecera.Write({CByte(opcion), CByte(desplazamiento >> 8), CByte(desplazamiento And &HFF), 0, CByte(valores(opcion).Length)}, 0, 5)
            datos.Write(valores(opcion), 0, valores(opcion).Length)
        Next
        cabecera.WriteByte(&HFF)
        datos.WriteTo(cabecera)
        Return cabecera.ToArray
    End Function

    ''' <summary>
    ''' Unlike SQL Server, any user and password are accepted, and the packet size sent back is
    ''' always 4096, whatever LOGIN7 asked for.
    ''' </summary>
    Private Function RespuestaLogin(login As Byte()) As Byte()
        ' LOGIN7 keeps the database's offset and length (in characters) at bytes 68 and 70.
        Dim baseDatos As String = Encoding.Unicode.GetString(login, BitConverter.ToUInt16(login, 68), BitConverter.ToUInt16(login, 70) * 2)
        Dim w As New BinaryWriter(New MemoryStream)
        w.Write(Token(&HE3, {1}, BVarChar(baseDatos), BVarChar("master")))
        w.Write(Token(&HE3, {7, CByte(Intercalacion.Length)}, Intercalacion, {0}))
        w.Write(Token(&HE3, {4}, BVarChar(CStr(TamanoPaquete)), BVarChar(CStr(TamanoPaquete))))
        ' LOGINACK: interface SQL, TDS 7.4, program name and version.
        w.Write(Token(&HAD, {1, &H74, 0, 0, 4}, BVarChar("ServidorSql"), {15, 0, 7, &HD0}))
        w.Write(Done(0, 0))
        Return CType(w.BaseStream, MemoryStream).ToArray
    End Function

    ' A token with a two-byte length: type, length, then the parts.
    Private Function Token(tipo As Byte, ParamArray partes As Byte()()) As Byte()
        Dim cuerpo As Byte() = partes.SelectMany(Function(p) p).ToArray
        Return New Byte() {tipo, CByte(cuerpo.Length And &HFF), CByte(cuerpo.Length >> 8)}.Concat(cuerpo).ToArray
    End Function

    Private Function BVarChar(texto As String) As Byte()
        Return New Byte() {CByte(texto.Length)}.Concat(Encoding.Unicode.GetBytes(texto)).ToArray
    End Function

    ' DONE: status (0x10 count, 0x01 more, 0x02 error, 0x20 attention), command, row count.
    Private Function Done(estado As Integer, filas As Long) As Byte()
        Return New Byte() {&HFD, CByte(estado), 0, 0, 0}.Concat(BitConverter.GetBytes(filas)).ToArray
    End Function

    ''' <summary>
    ''' Every failure is reported as error 50000, class 16, with SQLite's message, not the number
    ''' and class SQL Server gives for that fault.
    ''' </summary>
    Private Function ErrorTds(texto As String) As Byte()
        Dim mensaje As Byte() = BitConverter.GetBytes(CUShort(texto.Length)).Concat(Encoding.Unicode.GetBytes(texto)).ToArray
        ' Number 50000, state 1, class 16, message, server, procedure, line 1.
        Return Token(&HAA, BitConverter.GetBytes(50000), {1, 16}, mensaje, BVarChar("ServidorSql"), BVarChar(""), BitConverter.GetBytes(1)).Concat(Done(&H2, 0)).ToArray
    End Function

    Private Function Ejecutar(sql As String) As Byte()
        Try
            Dim salida As New MemoryStream
            SyncLock Base
                Using comando As New SqliteCommand(Traducir(sql), Base), lector As SqliteDataReader = comando.ExecuteReader()
                    Dim resultados As New List(Of Byte())
                    Dim cuentas As New List(Of Integer)
                    Do
                        If lector.FieldCount > 0 Then
                            Dim filas As Integer
                            resultados.Add(Resultado(lector, filas))
                            cuentas.Add(filas)
                        End If
                    Loop While lector.NextResult()
                    For i As Integer = 0 To resultados.Count - 1
                        salida.Write(resultados(i), 0, resultados(i).Length)
                        salida.Write(Done(If(i < resultados.Count - 1, &H11, &H10), cuentas(i)), 0, 13)
                    Next
                    ' A batch with no result set gets one DONE for all its statements, where SQL
                    ' Server sends one per statement.
                    If resultados.Count = 0 Then salida.Write(Done(&H10, Math.Max(0, lector.RecordsAffected)), 0, 13)
                End Using
            End SyncLock
            Return salida.ToArray
        Catch ex As Exception
            Return ErrorTds(ex.Message)
        End Try
    End Function

    ' The T-SQL that the program sends, in SQLite's words.
    Friend Function Traducir(sql As String) As String
        sql = Regex.Replace(sql, "\bdbo\.", "", RegexOptions.IgnoreCase)
        ' SQLite's datetime() gives text, so this comes back as a string column, not a datetime as
        ' from SQL Server.
        sql = Regex.Replace(sql, "\bGETDATE\(\)", "datetime('now','localtime')", RegexOptions.IgnoreCase)
        ' The amount plus the item's percentage taxes.
        sql = Regex.Replace(sql, "\bFN_ADM_PRICETAXPRD\(([^,]+),([^,]+),[^)]*\)",
                            "(($2) * (1 + COALESCE((SELECT SUM(Monto) FROM SATAXPRD WHERE CodProd = $1 AND EsPorct = 1), 0) / 100.0))", RegexOptions.IgnoreCase)
        Dim top As Match = Regex.Match(sql, "\bTOP\s+(\d+)\s", RegexOptions.IgnoreCase)
        ' Only the first TOP is rewritten, and its LIMIT goes at the very end, so it bounds the
        ' final SELECT rather than the one TOP stood in.
        If top.Success Then sql = sql.Remove(top.Index, top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(1).Value
        Return sql
    End Function

    Private Enum Tipo
        Texto
        Real
        Entero
        Bit
        Fecha
    End Enum

    ' COLMETADATA and one ROW a row. Each column's type comes from its first value that is not NULL.
    Private Function Resultado(lector As SqliteDataReader, ByRef filas As Integer) As Byte()
        Dim datos As New List(Of Object())
        While lector.Read()
            Dim fila(lector.FieldCount - 1) As Object
            lector.GetValues(fila)
            datos.Add(fila)
        End While
        Dim w As New BinaryWriter(New MemoryStream)
        w.Write(CByte(&H81))
        w.Write(CUShort(lector.FieldCount))
        Dim tipos(lector.FieldCount - 1) As Tipo
        For c As Integer = 0 To lector.FieldCount - 1
            Dim columna As Integer = c
            ' SQL Server takes column types from the declared schema, but here a column with no
            ' non-NULL value is sent as nvarchar.
            Dim muestra As Object = datos.Select(Function(f) f(columna)).FirstOrDefault(Function(v) Not IsDBNull(v))
            tipos(c) = TipoDe(muestra)
            ' User type 0, flags: nullable.
            w.Write(0UI)
            w.Write(CUShort(1))
            Select Case tipos(c)
                Case Tipo.Texto
                    w.Write(CByte(&HE7))
                    w.Write(CUShort(8000))
                    w.Write(Intercalacion)
                Case Tipo.Real
                    w.Write(New Byte() {&H6D, 8})
                Case Tipo.Entero
                    w.Write(New Byte() {&H26, 8})
                Case Tipo.Bit
                    w.Write(New Byte() {&H68, 1})
                Case Tipo.Fecha
                    w.Write(New Byte() {&H6F, 8})
            End Select
            w.Write(BVarChar(lector.GetName(c)))
        Next
        For Each fila As Object() In datos
            w.Write(CByte(&HD1))
            For c As Integer = 0 To fila.Length - 1
                EscribirValor(w, tipos(c), fila(c))
            Next
        Next
        filas = datos.Count
        Return CType(w.BaseStream, MemoryStream).ToArray
    End Function

    Private Function TipoDe(muestra As Object) As Tipo
        If TypeOf muestra Is Boolean Then Return Tipo.Bit
        If TypeOf muestra Is Date Then Return Tipo.Fecha
        If TypeOf muestra Is Long OrElse TypeOf muestra Is Integer Then Return Tipo.Entero
        If TypeOf muestra Is Double OrElse TypeOf muestra Is Single OrElse TypeOf muestra Is Decimal Then Return Tipo.Real
        Return Tipo.Texto
    End Function

    Private Sub EscribirValor(w As BinaryWriter, tipo As Tipo, valor As Object)
        If IsDBNull(valor) Then
            If tipo = Tipo.Texto Then w.Write(&HFFFFUS) Else w.Write(CByte(0))
            Return
        End If
        Select Case tipo
            Case Tipo.Texto
                Dim texto As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(valor, Globalization.CultureInfo.InvariantCulture))
                w.Write(CUShort(texto.Length))
                w.Write(texto)
            Case Tipo.Real
                w.Write(CByte(8))
                w.Write(Convert.ToDouble(valor))
            Case Tipo.Entero
                w.Write(CByte(8))
                w.Write(Convert.ToInt64(valor))
            Case Tipo.Bit
                w.Write(New Byte() {1, If(CBool(valor), CByte(1), CByte(0))})
            Case Tipo.Fecha
                ' Days since 1900-01-01, then the time of day in 1/300 seconds.
                Dim fecha As Date = CDate(valor)
                w.Write(CByte(8))
                w.Write(CInt((fecha.Date - New Date(1900, 1, 1)).TotalDays))
                w.Write(CUInt(Math.Floor(fecha.TimeOfDay.TotalMilliseconds * 0.3)))
        End Select
    End Sub
End Module
