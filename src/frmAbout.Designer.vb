<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.lljoepe = New System.Windows.Forms.LinkLabel()
        Me.llvelsatro = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.llDonateCoin = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.llPayPalDonate = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 2)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(318, 143)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'lljoepe
        '
        Me.lljoepe.AutoSize = True
        Me.lljoepe.Location = New System.Drawing.Point(2, 189)
        Me.lljoepe.Name = "lljoepe"
        Me.lljoepe.Size = New System.Drawing.Size(39, 13)
        Me.lljoepe.TabIndex = 3
        Me.lljoepe.TabStop = True
        Me.lljoepe.Text = "author.example"
        '
        'llvelsatro
        '
        Me.llvelsatro.AutoSize = True
        Me.llvelsatro.Location = New System.Drawing.Point(2, 202)
        Me.llvelsatro.Name = "llvelsatro"
        Me.llvelsatro.Size = New System.Drawing.Size(62, 13)
        Me.llvelsatro.TabIndex = 4
        Me.llvelsatro.TabStop = True
        Me.llvelsatro.Text = "software.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(254, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Version 0.0.5"
        '
        'llDonateCoin
        '
        Me.llDonateCoin.AutoSize = True
        Me.llDonateCoin.Location = New System.Drawing.Point(105, 165)
        Me.llDonateCoin.Name = "llDonateCoin"
        Me.llDonateCoin.Size = New System.Drawing.Size(210, 13)
        Me.llDonateCoin.TabIndex = 6
        Me.llDonateCoin.TabStop = True
        Me.llDonateCoin.Text = "YOUR_BITCOIN_ADDRESS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Donate BitCoin!"
        '
        'llPayPalDonate
        '
        Me.llPayPalDonate.AutoSize = True
        Me.llPayPalDonate.Location = New System.Drawing.Point(105, 141)
        Me.llPayPalDonate.Name = "llPayPalDonate"
        Me.llPayPalDonate.Size = New System.Drawing.Size(138, 13)
        Me.llPayPalDonate.TabIndex = 8
        Me.llPayPalDonate.TabStop = True
        Me.llPayPalDonate.Text = "Click to Donate with PayPal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Donate PayPal"
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(327, 223)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.llPayPalDonate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.llDonateCoin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.llvelsatro)
        Me.Controls.Add(Me.lljoepe)
        Me.Controls.Add(Me.RichTextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.Text = "About findExpires"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents lljoepe As System.Windows.Forms.LinkLabel
    Friend WithEvents llvelsatro As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents llDonateCoin As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents llPayPalDonate As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
