''' <summary>
''' Form whose load handler fills the window with a PDF viewer and opens a PDF found by a path
''' relative to the executable.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.PdfViewer1.Dock = DockStyle.Fill
        Me.PdfViewer1.SetLicense("<Your email>", "<Your licensekey>")

        Dim sExeFolder As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
        ' The ".." step means the file is expected one folder above the executable's own folder.
        Dim sPdf As String = System.IO.Path.Combine(sExeFolder, "..\Documentation.pdf")
        Me.PdfViewer1.OpenPDF(sPdf)
    End Sub
End Class
