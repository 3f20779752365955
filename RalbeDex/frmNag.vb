Option Strict Off
Option Explicit On
''' <summary>
''' A dialog telling the user the viewer is unlicensed: on load it navigates its browser to
''' about:blank, and the completion handler writes the notice into that page.
''' </summary>
Public Class frmNag

	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		AddHandler AxWebBrowser.NavigateComplete2, AddressOf AxWebBrowser_NavigateComplete2
	End Sub

    Private Sub frmNag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AxWebBrowser.Navigate("about:blank")
    End Sub

    ''' <summary>
    ''' Runs after every completed navigation, writing into the current document.
    ''' </summary>
    Private Sub AxWebBrowser_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event)
        Me.AxWebBrowser.Document.Write("This PDF viewer control is not licensed. " & _
            "Call SetLicense with the e-mail address and licence key that were issued to you to remove this message.")
    End Sub
End Class
