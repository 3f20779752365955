''' <summary>
''' Checks the PDF viewer through the browser controls it hosts, whose LocationURL and Text record
''' where each was sent and what was written to it. NagTextWhile runs an action while a timer
''' dismisses any nag window it opens and keeps that window's text. MainBrowser treats the first
''' hosted control as the visible browser.
''' </summary>
Public Class PdfViewerTests

    ' Runs Action while a timer clicks OK on the frmNag that it opens; returns the text that the nag's browser showed.
    Private Function NagTextWhile(ByVal Action As Action) As String
        ' Stays Nothing if no nag was open at any tick before Action returned.
        Dim NagText As String = Nothing
        ' A Tick fires only while this thread pumps messages, such as during a modal dialog opened
        ' inside Action.
        Using Closer As New Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        ' ToList copies the open forms first, because clicking the
                                        ' button may close a form and change Application.OpenForms
                                        ' during the loop.
                                        For Each Nag As frmNag In Application.OpenForms.OfType(Of frmNag)().ToList()
                                            NagText = Nag.Controls.OfType(Of AxWebBrowser)().Single().Text
                                            Nag.Controls.OfType(Of Button)().Single().PerformClick()
                                        Next
                                    End Sub
            Closer.Start()
            Action()
        End Using
        Return NagText
    End Function

    Private Function MainBrowser(ByVal Viewer As PdfViewer) As AxWebBrowser
        Return CType(Viewer.Controls(0), AxWebBrowser)
    End Function

    <Fact>
    Public Sub CreatingTheViewerSilencesTheReaderAndPreloadsDummyPdf()
        ' Both keys must exist first; the viewer should then add an AVAlert subkey with cCheckbox
        ' set to 1 under each.
        Dim Keys() As String = {"Software\Adobe\Acrobat Reader\6.0", "Software\Adobe\Adobe Acrobat\6.0"}
        For Each Key As String In Keys
            Registry.CurrentUser.CreateSubKey(Key).Close()
        Next
        Try
            Dim Viewer As New PdfViewer
            For Each Key As String In Keys
                Assert.Equal(1, Registry.CurrentUser.OpenSubKey(Key & "\AVAlert").GetValue("cCheckbox"))
            Next
            ' The second hosted control holds Dummy.pdf from beside the library's assembly, placed
            ' past the right edge of the screen.
            Dim Dummy As AxWebBrowser = CType(Viewer.Controls(1), AxWebBrowser)
            Dim DummyPdf As String = Path.Combine(Path.GetDirectoryName(GetType(PdfViewer).Assembly.Location), "Dummy.pdf")
            Assert.Equal(DummyPdf, Dummy.LocationURL)
            Assert.True(File.Exists(DummyPdf))
            Assert.True(Dummy.Left > Screen.PrimaryScreen.WorkingArea.Width)
            Assert.Equal(DockStyle.Fill, MainBrowser(Viewer).Dock)
        Finally
            ' Runs even when an assertion fails, so the test's keys don't persist.
            For Each Key As String In Keys
                Registry.CurrentUser.DeleteSubKeyTree(Key)
            Next
        End Try
    End Sub

    <Theory>
    <InlineData("not a key!")>
    <InlineData("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA==")>
    Public Sub OpeningAPdfWithAnInvalidKeyShowsTheNagFirst(ByVal LicenseKey As String)
        Dim Viewer As New PdfViewer
        Viewer.SetLicense("user@example.com", LicenseKey)
        Assert.Contains("not licensed", NagTextWhile(Sub() Viewer.OpenPDF("/tmp/a.pdf")))
        Assert.Equal("FILE:///tmp/a.pdf", MainBrowser(Viewer).LocationURL)
    End Sub

    <Fact>
    Public Sub ClosingThePdfBlanksBothBrowsers()
        Dim Viewer As New PdfViewer
        NagTextWhile(Sub() Viewer.OpenPDF("/tmp/a.pdf"))
        Viewer.ClosePDF()
        Assert.All(Viewer.Controls.OfType(Of AxWebBrowser)(), Sub(Browser) Assert.Equal("about:blank", Browser.LocationURL))
    End Sub

    <Fact>
    Public Sub SampleAppOpensItsDocumentationInAFilledViewer()
        Using Main As New SampleApp.frmMain
            Dim NagText As String = NagTextWhile(AddressOf Main.Show)
            Dim Viewer As PdfViewer = Main.Controls.OfType(Of PdfViewer)().Single()
            Assert.Equal(DockStyle.Fill, Viewer.Dock)
            Assert.Contains("not licensed", NagText)
            ' Path.Combine leaves the .. in place, so the URL is compared with it unresolved.
            Dim Pdf As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "..\Documentation.pdf")
            Assert.Equal("FILE://" & Pdf, MainBrowser(Viewer).LocationURL)
        End Using
    End Sub
End Class
