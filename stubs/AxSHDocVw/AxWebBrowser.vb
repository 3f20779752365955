' Stand-in for the ActiveX web browser control, which is COM and Windows-only.
' It renders no page: it shows, as plain text, the address it was sent to and the text written into its document.
Public Class AxWebBrowser
    Inherits System.Windows.Forms.Label
    Implements System.ComponentModel.ISupportInitialize

    Public Event NavigateComplete2 As DWebBrowserEvents2_NavigateComplete2EventHandler

    Public Property OcxState As System.Windows.Forms.AxHost.State
    Public ReadOnly Property LocationURL As String = ""
    Public ReadOnly Property Document As Object

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    Public Sub Navigate(ByVal URL As String)
        _LocationURL = URL
        _Document = New HTMLDocument(Me)
        Me.Text = URL
        RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event(Me, URL))
    End Sub
End Class

Public Class HTMLDocument
    Private ReadOnly Browser As AxWebBrowser
    Private Written As String = ""

    Public Sub New(ByVal Browser As AxWebBrowser)
        Me.Browser = Browser
    End Sub

    Public Sub Write(ByVal Text As String)
        Written &= Text
        Browser.Text = Written
    End Sub
End Class

Public Delegate Sub DWebBrowserEvents2_NavigateComplete2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)

Public Class DWebBrowserEvents2_NavigateComplete2Event
    Public pDisp As Object
    Public URL As Object

    Public Sub New(ByVal pDisp As Object, ByVal URL As Object)
        Me.pDisp = pDisp
        Me.URL = URL
    End Sub
End Class
