Imports Microsoft.Win32.Registry
Imports System.IO
Imports System.Environment
Imports System.Security.Cryptography
Imports System.Text
Imports System.Convert


''' <summary>
''' A form that shows a PDF in an embedded web browser control. On creation it writes a value under
''' existing Acrobat 6.0 registry keys for the current user and loads a bundled Dummy.pdf into a
''' second browser kept off screen. SetLicense checks a base64 key as an RSA signature over the
''' prefixed e-mail and, on success, sets the Licensed flag. OpenPDF shows the frmNag dialog until
''' that flag is set, so SetLicense must come before OpenPDF to avoid it.
''' </summary>
Public Class PdfViewer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim DllLocation As String
        Dim key As Microsoft.Win32.RegistryKey

        ' The key is opened writable and changed only if it already exists; CreateSubKey opens
        ' AVAlert or creates it.
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Adobe\Acrobat Reader\6.0", True)
        If Not (key Is Nothing) Then
            Using AVAlert As Microsoft.Win32.RegistryKey = key.CreateSubKey("AVAlert")
                AVAlert.SetValue("cCheckbox", 1)
            End Using
            key.Close()
        End If

        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Adobe\Adobe Acrobat\6.0", True)
        If Not (key Is Nothing) Then
            Using AVAlert As Microsoft.Win32.RegistryKey = key.CreateSubKey("AVAlert")
                AVAlert.SetValue("cCheckbox", 1)
            End Using
            key.Close()
        End If

        DllLocation = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

        AxWebBrowserDummy.Navigate(Path.Combine(DllLocation, "Dummy.pdf"))
        ' Twice the primary screen's working width places the dummy browser out of view while it
        ' stays loaded.
        AxWebBrowserDummy.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 2
        AxWebBrowser.Dock = DockStyle.Fill
        AxWebBrowser.BringToFront()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Set only by a successful SetLicense; nothing here resets it.
    ''' </summary>
    Dim Licensed As Boolean = False


    Public Sub SetLicense(ByVal Email As String, ByVal LicenseKey As String)
        Try
            ' Decoding to iso-8859-1 maps each byte to one character, so VerifyMessage gets the
            ' same bytes back. Bad base64 or any verification error is swallowed, leaving Licensed
            ' unchanged.
            LicenseKey = System.Text.Encoding.GetEncoding("iso-8859-1").GetString(System.Convert.FromBase64String(LicenseKey))
            If VerifyMessage( _
                "<RSAKeyValue><Modulus>wowEqi/3QQu2INaldkhh9sD4VQQYKZkLqNkkP4ZwNJCmW0a/" & _
                "NHkl6b7P4dw3oRKnUEW1RkTJ40CG9m7EVbEQYQ==</Modulus>" & _
                "<Exponent>AQAB</Exponent></RSAKeyValue>", "BelnenixPdfViewer/" & Email, LicenseKey) Then
                Licensed = True
            End If
        Catch
            'Ignorar excepçãoes
        End Try
    End Sub

    ''' <summary>
    ''' The nag dialog is modal, so navigation waits until the user closes it.
    ''' </summary>
    Public Sub OpenPDF(ByVal PdfFile As String)
        If Not Licensed Then
            Dim Aviso As New frmNag
            Aviso.ShowDialog(Me)
        End If
        Me.AxWebBrowser.Navigate("FILE://" & PdfFile) 'Caminho do ficheiro
    End Sub

    Public Sub ClosePDF()
        Me.AxWebBrowser.Navigate("about:blank")
        Me.AxWebBrowserDummy.Navigate("about:blank")
    End Sub


    ''' <summary>
    ''' True when Signature is a valid RSA signature of the MD5 hash of Message under the given
    ''' public key.
    ''' </summary>
    Private Function VerifyMessage(ByVal PublicKeyXml As String, ByVal Message As String, ByVal Signature As String)

        Dim MD5Provider As New MD5CryptoServiceProvider
        Dim ParametrosCsp As New CspParameters
        ParametrosCsp.Flags = CspProviderFlags.UseMachineKeyStore
        Dim RSAProvider As New RSACryptoServiceProvider(ParametrosCsp)

        Dim Mens As Byte() = Encoding.GetEncoding("iso-8859-1").GetBytes(Message)
        Dim Sig As Byte() = Encoding.GetEncoding("iso-8859-1").GetBytes(Signature)
        Dim hashValue As Byte() = MD5Provider.ComputeHash(Mens)

        RSAProvider.FromXmlString(PublicKeyXml)
        Return RSAProvider.VerifyHash(hashValue, CryptoConfig.MapNameToOID("MD5"), Sig)
    End Function

End Class
