Partial Class PdfViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents AxWebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents AxWebBrowserDummy As AxSHDocVw.AxWebBrowser
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PdfViewer))
        Me.AxWebBrowser = New AxSHDocVw.AxWebBrowser
        Me.AxWebBrowserDummy = New AxSHDocVw.AxWebBrowser
        CType(Me.AxWebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxWebBrowserDummy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxWebBrowser
        '
        Me.AxWebBrowser.Enabled = True
        Me.AxWebBrowser.Location = New System.Drawing.Point(16, 24)
        Me.AxWebBrowser.OcxState = CType(resources.GetObject("AxWebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser.Size = New System.Drawing.Size(72, 64)
        Me.AxWebBrowser.TabIndex = 0
        '
        'AxWebBrowserDummy
        '
        Me.AxWebBrowserDummy.Enabled = True
        Me.AxWebBrowserDummy.Location = New System.Drawing.Point(96, 24)
        Me.AxWebBrowserDummy.OcxState = CType(resources.GetObject("AxWebBrowserDummy.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowserDummy.Size = New System.Drawing.Size(72, 64)
        Me.AxWebBrowserDummy.TabIndex = 1
        '
        'PdfViewer
        '
        Me.Controls.Add(Me.AxWebBrowserDummy)
        Me.Controls.Add(Me.AxWebBrowser)
        Me.Name = "PdfViewer"
        Me.Size = New System.Drawing.Size(200, 150)
        CType(Me.AxWebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxWebBrowserDummy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
