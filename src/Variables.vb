''' <summary>
''' Fields shared by Form1's send modes, and the decryption of the stored mail password.
''' </summary>
Public Module Variables

    Public Llamador, Modo, VersionPrograma As String
    Public Ruta, Sql As String
    Public ServidorSmtp, EmailCorreo, RemitenteEmail As String
    ' SslCorreo 0 sends without SSL; any other value uses it.
    Public PuertoCorreo, SslCorreo As Integer
    Public EmailMirelor, Contrasena, NombreCuenta, NombreEmpresa As String
    Public Asunto, Cuerpo, Adjunto, Email, Nombre, Socio, Estado, Recibo, Sexo As String
    Public Mal, Cancelar As Boolean
    Public NumeroDeRecibos, Conta As Integer

    ' The word whose MD5 hash is the key of the stored mail password.
    Private Const Clave As String = "gimnasio"

    ''' <summary>
    ''' Returns the plain text of a password stored as Base64 of TripleDES (ECB, PKCS7) under the
    ''' MD5 hash of Clave.
    ''' </summary>
    Public Function Decripta(Texto As String) As String

        Dim Des As New TripleDESCryptoServiceProvider()
        Dim Bytes As Byte()

        Des.Key = New MD5CryptoServiceProvider().ComputeHash(Encoding.UTF8.GetBytes(Clave))
        Des.Mode = CipherMode.ECB
        Bytes = Convert.FromBase64String(Texto)

        Return Encoding.UTF8.GetString(Des.CreateDecryptor().TransformFinalBlock(Bytes, 0, Bytes.Length))

    End Function

End Module
