' Sends email from a form that must be started with three command-line arguments, using SMTP
' settings read from the Parametros table of the gimnasio.mdb database beside the executable.
' Form1_Load checks the arguments, internet access and the SMTP host. Form1_Shown then runs the
' bulk mode (Button1_Click) or the receipt mode (Button3_Click). Each handler fills the shared
' values Asunto, Cuerpo, Adjunto, Email, Nombre and RemitenteEmail for one message and then calls
' EnvioMail, which reports a failed send through Mal and a user stop through Cancelar. When a run
' finishes or is cancelled, BorraTxt deletes that mode's input file and the application thread
' exits.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.Common


Public Class Form1

    ''' <summary>
    ''' Set by each EnvioMail call; if building the attachment throws, the value from the previous
    ''' call is kept.
    ''' </summary>
    Private Property Data As Mail.Attachment

    Private Property Conex

    ''' <summary>
    ''' Built in Form1_Load from the startup path, and every handler opens its own connection with
    ''' it, so Load must have run first.
    ''' </summary>
    Private Property CadenaConex As String

    ''' <summary>
    ''' Builds one message from the shared values and sends it on the UI thread. On failure it sets
    ''' Mal and sets Cancelar if the user picks Cancel. Cancelar is never reset here, so once it is
    ''' set, every caller's loop stops.
    ''' </summary>
    Public Sub EnvioMail()

        Dim Mensaje = New Mail.MailMessage()

        Dim Cliente = New SmtpClient()

        ' Sets the process-wide security protocol to TLS 1.2; it stays in effect for every later
        ' send.
        System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        ' The address is the account from Parametros, and the display name is RemitenteEmail,
        ' which both send modes overwrite before calling.
        Mensaje.From = New Mail.MailAddress(EmailCorreo, RemitenteEmail, System.Text.Encoding.UTF8)
        Mensaje.SubjectEncoding = System.Text.Encoding.UTF8
        Mensaje.Subject = Asunto

        ' Add parses the string, so a comma-separated list in Email reaches several recipients.
        Mensaje.To.Add(Email)

        Mensaje.Body = Cuerpo
        Mensaje.BodyEncoding = System.Text.Encoding.UTF8
        Mensaje.IsBodyHtml = False
        Mensaje.Priority = System.Net.Mail.MailPriority.High

        Try

            ' The constructor opens the file at Adjunto; any exception is swallowed, and the
            ' File.Exists check below decides whether anything is attached.
            Data = New System.Net.Mail.Attachment(Adjunto, "application/octet-stream")

        Catch ex As Exception

        End Try

        Mensaje.Attachments.Clear()

        ' A missing file does not stop the send: in receipt mode, a member whose PDF is absent
        ' gets the message with no attachment.
        If File.Exists(Adjunto) Then
            Mensaje.Attachments.Add(Data)
        End If

        ' Contrasena holds the value that Decripta returned in Form1_Load.
        Cliente.Credentials = New Net.NetworkCredential(EmailCorreo, Contrasena)

        Cliente.Port = PuertoCorreo
        Cliente.Host = ServidorSmtp

        ' SSL is on unless SslCorreo is exactly 0, so stored values such as 1 or -1 both keep it
        ' enabled.
        Cliente.EnableSsl = True

        If SslCorreo = 0 Then
            Cliente.EnableSsl = False
        End If

        Dim mas As String
        Dim Respuesta As DialogResult
        ' Reset on every call, so Mal reflects only this send when the caller checks it.
        Mal = False

        Try

            Cliente.Send(Mensaje)

        Catch ex As Exception

            Mal = True

            mas = ""

            If Not ex.InnerException Is Nothing Then
                mas = ex.InnerException.Message
            End If

            Using New Centered_MessageBox(Me)

                ' Button2 of OKCancel is Cancel, so pressing Enter on this dialog cancels the rest
                ' of the batch.
                Respuesta = MessageBox.Show("Email no envíado: " & ex.Message & vbNewLine & vbNewLine & Nombre & vbNewLine & vbNewLine & mas & vbNewLine & vbNewLine & "Desea cancelar la operación ?",
                                    "MIRELOR-MAIL",
                                    MessageBoxButtons.OKCancel,
                                    MessageBoxIcon.Error,
                                    MessageBoxDefaultButton.Button2)
            End Using

            ' Cancelar stays True after this, and both send loops exit on it right after EnvioMail
            ' returns.
            If Respuesta = DialogResult.Cancel Then
                Cancelar = True
            End If
        End Try

        ' Disposing the attachments closes the stream on the attached file, so the file is not
        ' left open between messages.
        Mensaje.Attachments.Dispose()
        Cliente.Dispose()

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Exactly three arguments are required: the fixed token "MIRELOR", the mode ("1" for bulk
        ' messages, "2" for receipts) and the version shown in the title bar.
        If My.Application.CommandLineArgs.Count = 3 Then

            ' End terminates the process at once, with no further form events.
            If My.Application.CommandLineArgs(0) <> "MIRELOR" Then
                MsgBox("MIRELOR-MAIL es un módulo de uso exclusivo con MIRELOR-GIMNASIOS", MsgBoxStyle.Critical, "MIRELOR-MAIL")
                End
            End If
            Llamador = My.Application.CommandLineArgs(0)
            Modo = My.Application.CommandLineArgs(1)
            VersionPrograma = My.Application.CommandLineArgs(2)

            Me.Text = " MIRELOR-GIMNASIOS Ver.:" + VersionPrograma + "                          MÓDULO DE ENVÍO  DE EMAIL"

        Else
            MsgBox("MIRELOR-MAIL es un módulo de uso exclusivo con MIRELOR-GIMNASIOS", MsgBoxStyle.Critical, "MIRELOR-MAIL")
            End
        End If

        ' All three connectivity failures (no network, no ping reply, ping exception) delete the
        ' current mode's input file and leave Load through ExitThread and Exit Sub. The ping
        ' timeout is 1000 ms.
        If My.Computer.Network.IsAvailable Then
            Try
                Dim Responde = My.Computer.Network.Ping("www.google.es", 1000)
                If Not Responde Then
                    MsgBox("Upss!, parece que no esta conectado a internet", MsgBoxStyle.Critical, "MIRELOR-MAIL")
                    BorraTxt()
                    Application.ExitThread()
                    Exit Sub
                End If
            Catch ex As NetworkInformation.PingException
                MsgBox("Upss!, parece que no esta conectado a internet" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "MIRELOR-MAIL")
                BorraTxt()
                Application.ExitThread()
                Exit Sub
            End Try
        Else
            MsgBox("Upss!, parece que no esta conectado a internet", MsgBoxStyle.Critical, "MIRELOR-MAIL")
            BorraTxt()
            Application.ExitThread()
            Exit Sub
        End If


        ' The labels are cleared first, so settings that are never read stay blank on screen.
        Label1.Text = ""
        Label6.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        Label9.Text = ""
        Label2.Text = ""
        Label3.Text = ""
        Label4.Text = ""
        Label11.Text = ""
        Label5.Visible = False

        Ruta = Application.StartupPath

        ' Uses the Jet 4.0 OLE DB provider, and gimnasio.mdb must sit in the startup folder.
        CadenaConex = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" + Ruta + "\gimnasio.mdb"

        Dim Co = New OleDbConnection(CadenaConex)
        Co.Open()
        Sql = "SELECT * from Parametros"
        Dim Comando As OleDbCommand = New OleDbCommand(Sql, Co)
        Dim dr As OleDbDataReader = Comando.ExecuteReader()

        ' If Parametros holds several rows, the last row read wins. If it holds none, the settings
        ' keep their previous values.
        While dr.Read()

            ServidorSmtp = dr.Item("servidorsmtp")
            Label1.Text = ServidorSmtp

            EmailCorreo = dr.Item("EmailCorreo")
            Label6.Text = EmailCorreo

            RemitenteEmail = dr.Item("RemitenteEmail")
            Label7.Text = RemitenteEmail

            PuertoCorreo = dr.Item("PuertoCorreo")
            Label8.Text = PuertoCorreo

            SslCorreo = dr.Item("SslCorreo")
            Label9.Text = SslCorreo

            EmailMirelor = dr.Item("EmailMirelor")
            Contrasena = dr.Item("Contrasena")

            NombreCuenta = dr.Item("nombrecuenta")
            Label11.Text = NombreCuenta

            NombreEmpresa = dr.Item("Nombre")

        End While

        dr.Close()
        Co.Close()

        ' The decrypted result becomes the SMTP password that EnvioMail uses.
        Contrasena = Decripta(Contrasena) ' Desencriptamos

        '--------------------- COMPROBACIÓN DEL PING ------------------------------------

        Dim NombreServidorSmtp As String

        Dim ServidorConocido As Boolean = False

        ' If the upper-cased host contains any of these provider names, the host is pinged exactly
        ' as stored.
        If InStr(UCase(ServidorSmtp), "GMAIL") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "OUTLOOK") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "LIVE") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "YAHOO") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "TERRA") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "ORANGE") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "VODAFONE") <> 0 Then
            ServidorConocido = True
        End If

        If InStr(UCase(ServidorSmtp), "TELEFONICA") <> 0 Then
            ServidorConocido = True
        End If

        NombreServidorSmtp = ServidorSmtp

        ' For other hosts, a leading "smtp." prefix is removed before the ping: "smtp.example.com"
        ' is pinged as "example.com", while a host without the prefix is pinged unchanged.
        If Not ServidorConocido Then
            If UCase(Strings.Left(ServidorSmtp, 5)) = "SMTP." Then
                NombreServidorSmtp = Mid(ServidorSmtp, 6)
            End If
        End If

        ' A silent or unreachable SMTP host ends the run like the connectivity check does,
        ' deleting the input file first.
        Try
            Dim Responde = My.Computer.Network.Ping(NombreServidorSmtp, 1000)
            If Not Responde Then
                MsgBox("Upss!, parece que el servidor " & ServidorSmtp & " no contesta", MsgBoxStyle.Critical, "MIRELOR-MAIL")
                BorraTxt()
                Application.ExitThread()
            End If
        Catch ex As NetworkInformation.PingException
            MsgBox("Upss!, parece que el servidor " & ServidorSmtp & " no contesta" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "MIRELOR-MAIL")
            BorraTxt()
            Application.ExitThread()
        End Try

        '------------------------------------------------------------------------------

    End Sub


    ''' <summary>
    ''' Sends a fixed subject, body and attachment to every row of the email table whose Estado is
    ''' not 'ENV', marking each row after a successful send.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim Co = New OleDbConnection(CadenaConex)

        Cursor = Cursors.WaitCursor

        Try
            Co.Open()
            MsgBox("Conectado")

        Catch ex As Exception
            MsgBox("No se conecto por: " & ex.Message)
        End Try

        Asunto = "ASUNTO Envío de factura del AÑO  año"

        Cuerpo = "Cuerpo del mensaje  año AÑO día Núñez"

        Adjunto = "c:\battery-report.html"

        Dim dr As OleDbDataReader
        Dim Cu As OleDbCommand
        Dim Comando As OleDbCommand

        Sql = "SELECT COUNT (*) FROM email"
        Comando = New OleDbCommand(Sql, Co)

        Dim Total As Long = Comando.ExecuteScalar

        Sql = "SELECT * from email"
        Cu = New OleDbCommand(Sql, Co)

        Dim Cu2 = New OleDbCommand()

        dr = Cu.ExecuteReader()

        While dr.Read()
            Socio = dr.Item("Codigo")
            Email = dr.Item("email")
            Nombre = dr.Item("Nombre")
            Estado = ""
            ' A null Estado counts as not yet sent.
            If Not IsDBNull(dr.Item("Estado")) Then
                Estado = dr.Item("Estado")
            End If
            If Estado <> "ENV" Then

                Cu2.Connection = Co
                ' The single positional parameter takes the member code. The update runs only
                ' after a successful send, so failed rows are tried again on the next run.
                Cu2.CommandText = "UPDATE Email SET Estado = 'ENV' WHERE Codigo= ?;"
                Cu2.Parameters.Clear()
                Cu2.Parameters.AddWithValue("?", If(Socio, ""))

                Call EnvioMail()

                If Not Mal Then

                    Label5.Visible = True
                    Label2.Text = Socio
                    Label3.Text = Nombre
                    Label4.Text = Email
                    Refresh()

                    Try
                        Cu2.ExecuteNonQuery()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                Else
                    MsgBox("Email no enviado" & Nombre & " " & Email, MsgBoxStyle.Critical, "MIRELOR-MAIL")
                End If

                If Cancelar Then
                    Exit While
                End If

            End If
        End While

        Co.Close()
        Cursor = Cursors.Default

        MsgBox("Proceso finalizado", MsgBoxStyle.Information, "MIRELOR-MAIL")
        Application.ExitThread()


    End Sub

    ''' <summary>
    ''' Receipt mode: RecibosEmail.txt holds three-line records of member code, receipt number and
    ''' an ignored line, and each receipt is mailed with its PDF to the address stored in Socios.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim Co = New OleDbConnection(CadenaConex)

        Cursor = Cursors.WaitCursor

        Dim R As StreamReader
        Dim linea As String

        caja1.Visible = False

        caja2.Visible = True

        Try
            ' Code page 1252 decodes the file as Windows Western European text. If the file cannot
            ' be opened, the run ends without calling BorraTxt.
            R = My.Computer.FileSystem.OpenTextFileReader(Ruta + "\RecibosEmail.txt", System.Text.Encoding.GetEncoding(1252))
        Catch ex As Exception

            Using New Centered_MessageBox(Me)
                MessageBox.Show("No hay nada que enviar.", "MIRELOR-MAIL", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Using

            Application.ExitThread()
            Exit Sub
        End Try

        NumeroDeRecibos = 0

        ' The first pass counts records three lines at a time, so 9 lines give 3 records. A
        ' trailing partial record still counts as one, because ReadLine returns Nothing past the
        ' end.
        Do While Not R.EndOfStream

            linea = R.ReadLine()
            linea = R.ReadLine()
            linea = R.ReadLine()

            NumeroDeRecibos = NumeroDeRecibos + 1

        Loop

        Label10.Text = "Número de envíos : " & NumeroDeRecibos
        Label10.Visible = True

        R.Close()

        Co.Open()

        ' The file is reopened so the second pass starts from the first record.
        R = My.Computer.FileSystem.OpenTextFileReader(Ruta + "\RecibosEmail.txt", System.Text.Encoding.GetEncoding(1252))

        Do While Not R.EndOfStream

            Conta = Conta + 1
            Label5.Text = "Envío " & Conta & " de " & NumeroDeRecibos

            Socio = R.ReadLine()
            Recibo = R.ReadLine()
            linea = R.ReadLine()

            Dim Cu As OleDbCommand
            Sql = "SELECT * from Socios where Cod=?"

            Cu = New OleDbCommand(Sql, Co)
            Cu.Parameters.AddWithValue("?", If(Socio, ""))

            Dim dr As OleDbDataReader

            dr = Cu.ExecuteReader()

            ' A member code that is not in Socios has no address, so its receipt is skipped.
            If Not dr.Read() Then
                dr.Close()
                Continue Do
            End If

            ' Ema, Nom and Sex come from the first matching Socios row.
            Email = dr.Item("Ema")
            Nombre = dr.Item("Nom")
            Sexo = dr.Item("Sex")
            dr.Close()

            Label5.Visible = True
            Label12.Visible = True
            Label2.Text = Socio
            Label3.Text = Nombre
            Label4.Text = Email

            ' The receipt number is trimmed and zero-padded to six digits: Recibo " 42" with Socio
            ' 17 gives "PDF\Recibo 000042 Socio 17.pdf". Longer numbers keep only their last six
            ' digits.
            Adjunto = Ruta & "\PDF\Recibo " & Strings.Right("000000" & Trim(Recibo), 6) & " Socio " & Socio & ".pdf"
            Label12.Text = Adjunto

            ' The sender display name becomes the company name read from the Nombre column of
            ' Parametros.
            RemitenteEmail = NombreEmpresa
            Asunto = "Recibo " & Recibo & " " & NombreEmpresa

            Cuerpo = Nombre & ", le adjuntamos recibo abonado." & vbNewLine & vbNewLine & "Saludos cordiales."

            ' Sexo "H" or "F" gives the greeting "Estimada"; any other value, including blank,
            ' gives "Estimado".
            If Sexo = "H" Or Sexo = "F" Then
                Cuerpo = "Estimada " & Cuerpo
            Else
                Cuerpo = "Estimado " & Cuerpo
            End If

            Refresh()
            Call EnvioMail()

            If Cancelar Then
                Exit Do
            End If

        Loop

        R.Close()
        Co.Close()

        ' Both outcomes delete the input file; only a completed run shows the finished state
        ' through Finaliza.
        If Cancelar Then
            Cursor = Cursors.Default
            BorraTxt()
            Application.ExitThread()
        Else
            BorraTxt()
            Call Finaliza()

            Cursor = Cursors.Default
            Application.ExitThread()
        End If

    End Sub


    ''' <summary>
    ''' Bulk mode: EnviosEmail.txt holds three-line records of address, member code and name.
    ''' CabezaEmail.txt holds the subject, sender name, attachment path and then a body template
    ''' that is personalised for each record.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim Co = New OleDbConnection(CadenaConex)

        Cursor = Cursors.WaitCursor

        ' The progress box is moved to caja1's position before caja1 is hidden, so it appears in
        ' the same place.
        caja2.Location = New System.Drawing.Point(caja1.Location.X, caja1.Location.Y)

        caja2.Visible = True
        caja1.Visible = False

        Refresh()

        Dim EmailTxt As StreamReader

        Try
            EmailTxt = My.Computer.FileSystem.OpenTextFileReader(Ruta + "\EnviosEmail.txt", System.Text.Encoding.GetEncoding(1252))
        Catch ex As Exception

            Using New Centered_MessageBox(Me)
                MessageBox.Show("No hay nada que enviar.", "MIRELOR-MAIL", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Using
            Application.ExitThread()
            Exit Sub
        End Try

        Dim Linea As String
        NumeroDeRecibos = 0

        '-------------------------------------------- Contamos el número de envios ----


        Do While Not EmailTxt.EndOfStream

            Linea = EmailTxt.ReadLine()
            Linea = EmailTxt.ReadLine()
            Linea = EmailTxt.ReadLine()

            NumeroDeRecibos = NumeroDeRecibos + 1

        Loop

        Label10.Text = "Número de envíos : " & NumeroDeRecibos
        Label10.Visible = True

        EmailTxt.Close()

        EmailTxt = My.Computer.FileSystem.OpenTextFileReader(Ruta + "\CabezaEmail.txt", System.Text.Encoding.GetEncoding(1252))
        Asunto = EmailTxt.ReadLine()
        RemitenteEmail = EmailTxt.ReadLine()
        Adjunto = EmailTxt.ReadLine()
        Dim MensajeComun As String
        ' Everything after the third line of CabezaEmail.txt is the common body, including any
        ' line breaks.
        MensajeComun = EmailTxt.ReadToEnd()
        EmailTxt.Close()

        Co.Open()
        EmailTxt = My.Computer.FileSystem.OpenTextFileReader(Ruta + "\EnviosEmail.txt", System.Text.Encoding.GetEncoding(1252))

        Conta = 0

        Do While Not EmailTxt.EndOfStream

            Conta = Conta + 1
            Label5.Text = "Envío " & Conta & " de " & NumeroDeRecibos

            Email = EmailTxt.ReadLine()
            Socio = EmailTxt.ReadLine()
            Nombre = EmailTxt.ReadLine()

            Dim Cu As OleDbCommand
            Sql = "SELECT * from Socios where Cod=?"

            Cu = New OleDbCommand(Sql, Co)
            Cu.Parameters.AddWithValue("?", If(Socio, ""))

            Dim dr As OleDbDataReader

            dr = Cu.ExecuteReader()

            ' Defaults to "V" for members missing from Socios. In that case the name from the file
            ' is kept; otherwise Nom from Socios replaces it.
            Sexo = "V"

            While dr.Read()

                Sexo = dr.Item("Sex")
                Nombre = dr.Item("Nom")
            End While
            dr.Close()

            Label5.Visible = True
            Label12.Visible = True
            Label2.Text = Socio
            Label3.Text = Nombre
            Label4.Text = Email
            Label12.Text = Adjunto

            Refresh()

            Dim Letras As String
            Dim Donde As Integer
            Dim Mensaje As String

            ' Ending letters: "H" or "F" give "a ", "O" gives "e ", and anything else gives "o ".
            If Sexo = "H" Or Sexo = "F" Then
                Letras = "a "
            Else
                Letras = "o "
            End If
            If Sexo = "O" Then
                Letras = "e "
            End If

            Mensaje = MensajeComun

            ' Replaces every case-sensitive "%nombre%" (8 characters) with Nombre: "Hola
            ' %nombre%," with Nombre "Ana" becomes "Hola Ana,".
            Do
                Donde = InStr(1, Mensaje, "%nombre%", vbBinaryCompare)
                If Donde Then
                    Mensaje = Strings.Left(Mensaje, Donde - 1) & Nombre & Mid(Mensaje, Donde + 8)
                End If

            Loop Until Donde = 0

            Dim CodigoAsc As Integer

            ' Each "@ " becomes the ending letter plus a space. It is upper-cased when the
            ' character before it is A to Z (codes 65 to 90): with Sexo "F", "Querid@ " becomes
            ' "Querida " and "QUERID@ " becomes "QUERIDA ".
            Do
                Donde = InStr(1, Mensaje, "@ ", vbBinaryCompare)
                If Donde Then
                    CodigoAsc = Asc(Mid(Mensaje, Donde - 1))
                    If CodigoAsc > 64 And CodigoAsc < 91 Then
                        Letras = UCase(Letras)
                    Else
                        Letras = LCase(Letras)
                    End If
                    Mensaje = Strings.Left(Mensaje, Donde - 1) & Letras & Mid(Mensaje, Donde + 2)
                End If

            Loop Until Donde = 0

            Cuerpo = Mensaje

            Call EnvioMail()

            If Cancelar Then
                Exit Do
            End If
        Loop

        EmailTxt.Close()
        Co.Close()

        If Cancelar Then
            Cursor = Cursors.Default
            BorraTxt()
            Application.ExitThread()
        Else
            BorraTxt()
            Call Finaliza()
            Cursor = Cursors.Default
            Application.ExitThread()
        End If


    End Sub


    ''' <summary>
    ''' Shows the finished state for one second on the UI thread; both send modes exit the
    ''' application right after it returns.
    ''' </summary>
    Public Sub Finaliza()

        Label5.Text = "PROCESO TERMINADO"

        Label5.Font = New Font(Label5.Font.FontFamily, 16, FontStyle.Bold)
        Label5.Location = New System.Drawing.Point(Label5.Location.X, Label5.Location.Y)

        Label10.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label12.Visible = False
        Label19.Visible = False
        Label20.Visible = False
        Label21.Visible = False
        Label22.Visible = False

        Refresh()
        System.Threading.Thread.Sleep(1000)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Starts the selected mode after the form is shown, so the progress box is on screen while
    ''' sending. Any other value of Modo sends nothing.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Modo is compared as text, so only exactly "1" or "2" starts a run.
        If Modo = "1" Then
            Button1_Click(Me, e)
        End If

        If Modo = "2" Then
            Button3_Click(Me, e)
        End If

    End Sub

    ''' <summary>
    ''' Deletes only the current mode's input file, so a later run in that mode cannot open it and
    ''' reports that there is nothing to send.
    ''' </summary>
    Private Sub BorraTxt()

        If Modo = "1" Then
            If File.Exists(Ruta + "\EnviosEmail.txt") Then
                File.Delete(Ruta + "\EnviosEmail.txt")
            End If
        End If

        If Modo = "2" Then
            If File.Exists(Ruta + "\RecibosEmail.txt") Then
                File.Delete(Ruta + "\RecibosEmail.txt")
            End If
        End If

    End Sub
End Class
