Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Runs the built module as the gym program does, in a fresh folder with its own gimnasio.mdb and
''' lists, against the aiosmtpd mail stand-in, and checks the messages that it stored.
''' </summary>
Public Class PruebasEnvio
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test gets its own folder under the temp
    ''' path, its own database and its own mail server.
    ''' </summary>
    Private Carpeta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private Correo As Process

    Public Sub New()

        Dim Fichero As String
        Dim Limite As Date

        ' The PDF subfolder holds the receipt files that mode 2 attaches.
        Directory.CreateDirectory(Path.Combine(Carpeta, "PDF"))
        For Each Fichero In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            ' Only the program and the System.* assemblies beside the test binary are copied, so
            ' the module runs from Carpeta with its files found relative to that folder.
            If Fichero.EndsWith("WindowsApplication1.exe") Or Path.GetFileName(Fichero).StartsWith("System.") Then
                File.Copy(Fichero, Path.Combine(Carpeta, Path.GetFileName(Fichero)))
            End If
        Next

        ' The first call creates gimnasio.mdb as an SQLite file and runs the whole schema script
        ' in one command; later calls add rows to it.
        Call Ejecuta(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gimnasio.sql")))
        ' The server and port 2526 match the listener started below, and the 0 sends without SSL;
        ' EnvioFallidoDetieneElLote sets SslCorreo to 1 to make each send fail.
        Call Ejecuta("INSERT INTO Parametros VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)", "localhost", "gimnasio@example.com", "Gimnasio Centro", 2526, 0, "", "m7CHkPFY/SE=", "gimnasio@example.com", "Gimnasio Centro SL")
        Call Ejecuta("INSERT INTO Socios VALUES (?, ?, ?, ?)", 17, "Ana López", "ana@example.com", "F")
        ' Member 18 has the sex code O, so the greetings can be checked for F, for O and, with
        ' member 99 who is not in Socios, for a member with no row.
        Call Ejecuta("INSERT INTO Socios VALUES (?, ?, ?, ?)", 18, "Alex Pérez", "alex@example.com", "O")

        ' The Mailbox handler writes each accepted message as a file in the maildir at
        ' Carpeta/correo, which Recibidos reads back.
        Correo = Process.Start("/usr/bin/aiosmtpd", "-n -l 127.0.0.1:2526 -c aiosmtpd.handlers.Mailbox " & Path.Combine(Carpeta, "correo"))
        Limite = Now.AddSeconds(10)
        ' The server takes a moment to listen, so a connection is tried every 200 ms; after 10
        ' seconds the last SocketException is rethrown and the test fails before it starts.
        Do
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", 2526)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                If Now > Limite Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server is stopped and awaited before the folder is deleted, so it no longer writes
        ' into the maildir being removed.
        Correo.Kill()
        Correo.WaitForExit()
        Directory.Delete(Carpeta, True)
    End Sub

    <Fact>
    Public Sub Modo1EnviaUnMensajePorSocio()

        Dim Mensajes As Dictionary(Of String, String)
        Dim Para As String

        File.WriteAllText(Path.Combine(Carpeta, "horario.pdf"), "horario")
        File.WriteAllText(Path.Combine(Carpeta, "CabezaEmail.txt"), "Novedades de enero" & vbCrLf & "Gimnasio Centro" & vbCrLf & Path.Combine(Carpeta, "horario.pdf") & vbCrLf & "HOLA QUERID@ %nombre%, estimad@ amig@ " & vbCrLf, Encoding.GetEncoding(1252))
        ' The list holds three lines per recipient: address, member number and name. The bodies
        ' checked below show the names taken from Socios for 17 and 18, and the name from the list
        ' for 99.
        File.WriteAllText(Path.Combine(Carpeta, "EnviosEmail.txt"), "ana@x.com" & vbCrLf & "17" & vbCrLf & "Ana" & vbCrLf & "alex@x.com" & vbCrLf & "18" & vbCrLf & "Alex" & vbCrLf & "otro@x.com" & vbCrLf & "99" & vbCrLf & "Otro Nombre" & vbCrLf, Encoding.GetEncoding(1252))

        ' A successful run shows no message box, so the count must be 0.
        Assert.Equal(0, Arranca("MIRELOR", "1"))

        Mensajes = Recibidos()
        Assert.Equal(3, Mensajes.Count)
        For Each Para In Mensajes.Keys
            Assert.Equal("Novedades de enero", Cabecera(Mensajes(Para), "Subject"))
            Assert.Equal("""Gimnasio Centro"" <gimnasio@example.com>", Cabecera(Mensajes(Para), "From"))
            Assert.Equal("horario.pdf", Adjunto(Mensajes(Para)))
        Next
        ' The @ signs become A for sex F, E for O and O for a member with no row, as the three
        ' bodies show.
        Assert.Equal("HOLA QUERIDA Ana López, estimada amiga " & vbCrLf, Cuerpo(Mensajes("ana@x.com")))
        Assert.Equal("HOLA QUERIDE Alex Pérez, estimade amige " & vbCrLf, Cuerpo(Mensajes("alex@x.com")))
        Assert.Equal("HOLA QUERIDO Otro Nombre, estimado amigo " & vbCrLf, Cuerpo(Mensajes("otro@x.com")))
        ' The module deletes the list once it has sent it.
        Assert.False(File.Exists(Path.Combine(Carpeta, "EnviosEmail.txt")))

    End Sub

    <Fact>
    Public Sub Modo2EnviaCadaReciboConSuPdf()

        Dim Mensajes As Dictionary(Of String, String)

        File.WriteAllText(Path.Combine(Carpeta, "PDF", "Recibo 000042 Socio 17.pdf"), "recibo")
        ' The file names carry the receipt number in six digits: 42 becomes 000042, and 1234567
        ' keeps only its last six digits, 234567. The test expects these files to be attached.
        File.WriteAllText(Path.Combine(Carpeta, "PDF", "Recibo 234567 Socio 18.pdf"), "recibo")
        ' Each receipt takes three lines: member number, receipt number and a third line that
        ' these tests fill with x.
        File.WriteAllText(Path.Combine(Carpeta, "RecibosEmail.txt"), "17" & vbCrLf & "42" & vbCrLf & "x" & vbCrLf & "18" & vbCrLf & "1234567" & vbCrLf & "x" & vbCrLf)

        Assert.Equal(0, Arranca("MIRELOR", "2"))

        Mensajes = Recibidos()
        Assert.Equal(2, Mensajes.Count)
        Assert.Equal("Recibo 42 Gimnasio Centro SL", Cabecera(Mensajes("ana@example.com"), "Subject"))
        Assert.Equal("Recibo 1234567 Gimnasio Centro SL", Cabecera(Mensajes("alex@example.com"), "Subject"))
        Assert.Equal("""Gimnasio Centro SL"" <gimnasio@example.com>", Cabecera(Mensajes("ana@example.com"), "From"))
        Assert.StartsWith("Estimada Ana López, le adjuntamos recibo abonado.", Cuerpo(Mensajes("ana@example.com")))
        Assert.StartsWith("Estimado Alex Pérez,", Cuerpo(Mensajes("alex@example.com")))
        Assert.Equal("Recibo 000042 Socio 17.pdf", Adjunto(Mensajes("ana@example.com")))
        Assert.Equal("Recibo 234567 Socio 18.pdf", Adjunto(Mensajes("alex@example.com")))
        Assert.False(File.Exists(Path.Combine(Carpeta, "RecibosEmail.txt")))

    End Sub

    <Fact>
    Public Sub EnvioFallidoDetieneElLote()

        Call Ejecuta("UPDATE Parametros SET SslCorreo = ?", 1)
        File.WriteAllText(Path.Combine(Carpeta, "RecibosEmail.txt"), "17" & vbCrLf & "42" & vbCrLf & "x" & vbCrLf & "18" & vbCrLf & "43" & vbCrLf & "x" & vbCrLf)

        ' The first failed send shows one box and ends the run, so no receipt arrives, yet the
        ' list is still deleted.
        Assert.Equal(1, Arranca("MIRELOR", "2"))

        Assert.Empty(Recibidos())
        Assert.False(File.Exists(Path.Combine(Carpeta, "RecibosEmail.txt")))

    End Sub

    <Fact>
    Public Sub PrimerArgumentoErroneoTerminaSinEnviar()

        File.WriteAllText(Path.Combine(Carpeta, "RecibosEmail.txt"), "17" & vbCrLf & "42" & vbCrLf & "x" & vbCrLf)

        ' A wrong first argument ends the run before the list is read, so the file is still there
        ' afterwards.
        Assert.Equal(1, Arranca("OTRO", "2"))

        Assert.Empty(Recibidos())
        Assert.True(File.Exists(Path.Combine(Carpeta, "RecibosEmail.txt")))

    End Sub

    <Fact>
    Public Sub Modo2SinListaAvisaYTermina()

        Assert.Equal(1, Arranca("MIRELOR", "2"))

        Assert.Empty(Recibidos())

    End Sub

    ''' <summary>
    ''' Runs the module with the token and mode given and the version 1.0, answers each of its
    ''' message boxes with Return, and returns how many boxes it showed. Fails when the module has
    ''' not ended within a minute.
    ''' </summary>
    Private Function Arranca(Token As String, Modo As String) As Integer

        Dim Modulo As New Process()
        Dim Cajas As New HashSet(Of String)
        Dim Limite As Date = Now.AddSeconds(60)
        Dim Caja As String

        ' The module reads its arguments as token, mode and version, in that order.
        Modulo.StartInfo = New ProcessStartInfo("mono", "WindowsApplication1.exe " & Token & " " & Modo & " 1.0")
        Modulo.StartInfo.WorkingDirectory = Carpeta
        Modulo.StartInfo.UseShellExecute = False
        ' MONO_IOMAP=all lets Mono resolve the module's Windows-style paths, with backslashes and
        ' mixed case, on Linux.
        Modulo.StartInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Modulo.Start()

        ' Windows are polled every 500 ms while the module runs. The HashSet holds window ids, so
        ' a box seen in several polls counts once.
        Do Until Modulo.WaitForExit(500)
            If Now > Limite Then
                Modulo.Kill()
                Assert.Fail("The module did not end within a minute.")
            End If
            ' xdotool prints one window id per line and nothing when no window matches, so the
            ' split then yields no ids.
            For Each Caja In Xdotool("search --name MIRELOR-MAIL").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Cajas.Add(Caja)
                Call Xdotool("windowfocus " & Caja & " key Return")
            Next
        Loop

        Return Cajas.Count

    End Function

    Private Function Xdotool(Argumentos As String) As String

        Dim Orden As New Process()

        Orden.StartInfo = New ProcessStartInfo("xdotool", Argumentos)
        Orden.StartInfo.UseShellExecute = False
        Orden.StartInfo.RedirectStandardOutput = True
        Orden.StartInfo.RedirectStandardError = True
        Orden.Start()
        ' Standard output is read to its end before WaitForExit, so a full output pipe cannot
        ' block the wait.
        Xdotool = Orden.StandardOutput.ReadToEnd()
        Orden.WaitForExit()

    End Function

    Private Sub Ejecuta(Sql As String, ParamArray Valores() As Object)

        Dim Valor As Object

        ' Every call opens its own connection and closes it again, so the file is not locked while
        ' the module runs.
        Using Conexion As New SqliteConnection("Data Source=" & Path.Combine(Carpeta, "gimnasio.mdb"))
            Conexion.Open()
            Using Comando As New SqliteCommand(Sql, Conexion)
                For Each Valor In Valores
                    ' Unnamed parameters are bound in order to the ? marks of the statement.
                    Comando.Parameters.Add(New SqliteParameter() With {.Value = Valor})
                Next
                Comando.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' The messages that the mail stand-in stored, by recipient.
    ''' </summary>
    Private Function Recibidos() As Dictionary(Of String, String)

        Dim Mensajes As New Dictionary(Of String, String)
        Dim Fichero As String
        Dim Texto As String
        Dim Nuevos As String = Path.Combine(Carpeta, "correo", "new")

        If Directory.Exists(Nuevos) Then
            For Each Fichero In Directory.GetFiles(Nuevos)
                Texto = File.ReadAllText(Fichero)
                ' Dictionary.Add throws when two messages share a To header, so each test sends at
                ' most one message to each address.
                Mensajes.Add(Cabecera(Texto, "To"), Texto)
            Next
        End If
        Return Mensajes

    End Function

    Private Function Cabecera(Mensaje As String, Nombre As String) As String
        ' The name is placed in the pattern without escaping. The lazy group leaves out a trailing
        ' \r, the first match wins, and an absent header gives "".
        Return Regex.Match(Mensaje, "(?m)^" & Nombre & ": (.*?)\r?$").Groups(1).Value
    End Function

    ''' <summary>
    ''' The text part of a message, decoded from base64 and without its byte order mark.
    ''' </summary>
    Private Function Cuerpo(Mensaje As String) As String
        ' Singleline mode lets the match cross lines to the first blank line after the text/plain
        ' header. The group then takes the base64 lines, and Convert.FromBase64String skips the
        ' line breaks in them.
        Dim Bloque As String = Regex.Match(Mensaje, "(?is)content-type: text/plain.*?\n\r?\n([A-Za-z0-9+/=\r\n]+)").Groups(1).Value
        Return Encoding.UTF8.GetString(Convert.FromBase64String(Bloque)).TrimStart(ChrW(&HFEFF))
    End Function

    Private Function Adjunto(Mensaje As String) As String
        ' The closing quote is optional, so both quoted and bare file names are read up to a quote
        ' or the end of the line.
        Return Regex.Match(Mensaje, "filename=""?([^""\r\n]+)").Groups(1).Value
    End Function

End Class

''' <summary>
''' The decryption is tested on its own, with no database or server, on the same ciphertext that the
''' Parametros row stores.
''' </summary>
Public Class PruebaDecripta

    ''' <summary>
    ''' The value is "secreta" as made by the README's openssl command.
    ''' </summary>
    <Fact>
    Public Sub DecriptaDevuelveLaContrasena()
        Assert.Equal("secreta", WindowsApplication1.Decripta("m7CHkPFY/SE="))
    End Sub

End Class
