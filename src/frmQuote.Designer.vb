Option Strict On

Partial Public Class frmQuote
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
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
	Friend WithEvents lblResult As System.Windows.Forms.Label
	Friend WithEvents btnMonitor As System.Windows.Forms.Button
	Friend WithEvents Timer As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtSymbol = New System.Windows.Forms.TextBox
		Me.lblResult = New System.Windows.Forms.Label
		Me.btnMonitor = New System.Windows.Forms.Button
		Me.Timer = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(104, 24)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Stock Symbol"
		'
		'txtSymbol
		'
		Me.txtSymbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSymbol.Location = New System.Drawing.Point(144, 16)
		Me.txtSymbol.Name = "txtSymbol"
		Me.txtSymbol.Size = New System.Drawing.Size(72, 21)
		Me.txtSymbol.TabIndex = 1
		Me.txtSymbol.Text = "MSFT"
		'
		'lblResult
		'
		Me.lblResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblResult.Location = New System.Drawing.Point(16, 56)
		Me.lblResult.Name = "lblResult"
		Me.lblResult.Size = New System.Drawing.Size(312, 24)
		Me.lblResult.TabIndex = 2
		'
		'btnMonitor
		'
		Me.btnMonitor.Location = New System.Drawing.Point(240, 16)
		Me.btnMonitor.Name = "btnMonitor"
		Me.btnMonitor.Size = New System.Drawing.Size(80, 24)
		Me.btnMonitor.TabIndex = 3
		Me.btnMonitor.Text = "Monitor"
		'
		'Timer
		'
		Me.Timer.Interval = 1000
		'
		'frmQuote
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(336, 93)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnMonitor, Me.lblResult, Me.txtSymbol, Me.Label1})
		Me.Name = "frmQuote"
		Me.Text = "Stock Quote"
		Me.ResumeLayout(False)

	End Sub

End Class
