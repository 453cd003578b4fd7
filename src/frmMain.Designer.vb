Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents txtHTML As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents btnGet As System.Windows.Forms.Button
    Friend WithEvents axBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents rdoHTML As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBrowser As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.txtHTML = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.btnGet = New System.Windows.Forms.Button
        Me.axBrowser = New AxSHDocVw.AxWebBrowser
        Me.rdoHTML = New System.Windows.Forms.RadioButton
        Me.rdoBrowser = New System.Windows.Forms.RadioButton
        CType(Me.axBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtHTML
        '
        Me.txtHTML.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHTML.Location = New System.Drawing.Point(24, 56)
        Me.txtHTML.Multiline = True
        Me.txtHTML.Name = "txtHTML"
        Me.txtHTML.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHTML.Size = New System.Drawing.Size(440, 256)
        Me.txtHTML.TabIndex = 0
        Me.txtHTML.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "URL"
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(64, 16)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(336, 20)
        Me.txtURL.TabIndex = 2
        Me.txtURL.Text = ""
        '
        'btnGet
        '
        Me.btnGet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGet.Location = New System.Drawing.Point(416, 16)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(48, 24)
        Me.btnGet.TabIndex = 3
        Me.btnGet.Text = "Get"
        '
        'axBrowser
        '
        Me.axBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.axBrowser.Enabled = True
        Me.axBrowser.Location = New System.Drawing.Point(24, 56)
        Me.axBrowser.OcxState = CType(resources.GetObject("axBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axBrowser.Size = New System.Drawing.Size(440, 256)
        Me.axBrowser.TabIndex = 4
        '
        'rdoHTML
        '
        Me.rdoHTML.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.rdoHTML.Checked = True
        Me.rdoHTML.Location = New System.Drawing.Point(56, 336)
        Me.rdoHTML.Name = "rdoHTML"
        Me.rdoHTML.Size = New System.Drawing.Size(160, 24)
        Me.rdoHTML.TabIndex = 5
        Me.rdoHTML.TabStop = True
        Me.rdoHTML.Text = "HTML"
        '
        'rdoBrowser
        '
        Me.rdoBrowser.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.rdoBrowser.Location = New System.Drawing.Point(248, 336)
        Me.rdoBrowser.Name = "rdoBrowser"
        Me.rdoBrowser.Size = New System.Drawing.Size(128, 24)
        Me.rdoBrowser.TabIndex = 6
        Me.rdoBrowser.Text = "Browser"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 381)
        Me.Controls.Add(Me.rdoBrowser)
        Me.Controls.Add(Me.rdoHTML)
        Me.Controls.Add(Me.btnGet)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHTML)
        Me.Controls.Add(Me.axBrowser)
        Me.Name = "frmMain"
        Me.Text = "Week 15 - Example 2"
        CType(Me.axBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
