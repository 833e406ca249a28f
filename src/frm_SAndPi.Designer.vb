<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SAndPi
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.cmbColor = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblSymbol = New System.Windows.Forms.Label()
        Me.cmbSymbol = New System.Windows.Forms.ComboBox()
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.txtSeconds = New System.Windows.Forms.TextBox()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(12, 15)
        Me.lblColor.Text = "Colour"
        Me.cmbColor.Items.AddRange(New Object() {"normal", "red", "green", "blue"})
        Me.cmbColor.Location = New System.Drawing.Point(80, 12)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(200, 21)
        Me.cmbColor.TabIndex = 0
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(12, 42)
        Me.lblTitle.Text = "Title"
        Me.txtTitle.Location = New System.Drawing.Point(80, 39)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(200, 21)
        Me.txtTitle.TabIndex = 1
        Me.lblText.AutoSize = True
        Me.lblText.Location = New System.Drawing.Point(12, 69)
        Me.lblText.Text = "Text"
        Me.txtText.Location = New System.Drawing.Point(80, 66)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(200, 21)
        Me.txtText.TabIndex = 2
        Me.lblSymbol.AutoSize = True
        Me.lblSymbol.Location = New System.Drawing.Point(12, 96)
        Me.lblSymbol.Text = "Symbol"
        Me.cmbSymbol.Items.AddRange(New Object() {"info", "none", "warn", "error"})
        Me.cmbSymbol.Location = New System.Drawing.Point(80, 93)
        Me.cmbSymbol.Name = "cmbSymbol"
        Me.cmbSymbol.Size = New System.Drawing.Size(200, 21)
        Me.cmbSymbol.TabIndex = 3
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.Location = New System.Drawing.Point(12, 123)
        Me.lblSeconds.Text = "Seconds"
        Me.txtSeconds.Location = New System.Drawing.Point(80, 120)
        Me.txtSeconds.Name = "txtSeconds"
        Me.txtSeconds.Size = New System.Drawing.Size(200, 21)
        Me.txtSeconds.TabIndex = 4
        Me.btnShow.Location = New System.Drawing.Point(80, 147)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.TabIndex = 5
        Me.btnShow.Text = "Show"
        Me.btnStop.Location = New System.Drawing.Point(205, 147)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.TabIndex = 6
        Me.btnStop.Text = "Stop"
        Me.ClientSize = New System.Drawing.Size(292, 182)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnStop, Me.btnShow, Me.txtSeconds, Me.lblSeconds, Me.cmbSymbol, Me.lblSymbol, Me.txtText, Me.lblText, Me.txtTitle, Me.lblTitle, Me.cmbColor, Me.lblColor})
        Me.Name = "frm_SAndPi"
        Me.Text = "SAndPi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblColor As Label
    Friend WithEvents cmbColor As ComboBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents lblText As Label
    Friend WithEvents txtText As TextBox
    Friend WithEvents lblSymbol As Label
    Friend WithEvents cmbSymbol As ComboBox
    Friend WithEvents lblSeconds As Label
    Friend WithEvents txtSeconds As TextBox
    Friend WithEvents btnShow As Button
    Friend WithEvents btnStop As Button
End Class
