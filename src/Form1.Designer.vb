<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.txtDir = New System.Windows.Forms.TextBox()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnSetDir = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fldBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rdoCSV = New System.Windows.Forms.RadioButton()
        Me.rdoXML = New System.Windows.Forms.RadioButton()
        Me.rdoJSON = New System.Windows.Forms.RadioButton()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDir
        '
        Me.txtDir.Enabled = False
        Me.txtDir.Location = New System.Drawing.Point(12, 66)
        Me.txtDir.Name = "txtDir"
        Me.txtDir.Size = New System.Drawing.Size(263, 20)
        Me.txtDir.TabIndex = 0
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(12, 37)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(75, 23)
        Me.btnAbout.TabIndex = 1
        Me.btnAbout.Text = "&About"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnSetDir
        '
        Me.btnSetDir.Location = New System.Drawing.Point(116, 37)
        Me.btnSetDir.Name = "btnSetDir"
        Me.btnSetDir.Size = New System.Drawing.Size(78, 23)
        Me.btnSetDir.TabIndex = 2
        Me.btnSetDir.Text = "Set &Directory"
        Me.btnSetDir.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Enabled = False
        Me.btnStart.Location = New System.Drawing.Point(200, 37)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 23)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "&Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Set Directory and Output Type then click Start"
        '
        'fldBrowser
        '
        Me.fldBrowser.Description = "Select a directory to stor results in"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProgress, Me.tsStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 116)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(281, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsProgress
        '
        Me.tsProgress.Name = "tsProgress"
        Me.tsProgress.Size = New System.Drawing.Size(100, 16)
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(91, 17)
        Me.tsStatus.Text = "Waiting on User"
        '
        'rdoCSV
        '
        Me.rdoCSV.AutoSize = True
        Me.rdoCSV.Location = New System.Drawing.Point(13, 93)
        Me.rdoCSV.Name = "rdoCSV"
        Me.rdoCSV.Size = New System.Drawing.Size(46, 17)
        Me.rdoCSV.TabIndex = 6
        Me.rdoCSV.TabStop = True
        Me.rdoCSV.Text = "CSV"
        Me.rdoCSV.UseVisualStyleBackColor = True
        '
        'rdoXML
        '
        Me.rdoXML.AutoSize = True
        Me.rdoXML.Location = New System.Drawing.Point(73, 93)
        Me.rdoXML.Name = "rdoXML"
        Me.rdoXML.Size = New System.Drawing.Size(47, 17)
        Me.rdoXML.TabIndex = 7
        Me.rdoXML.Text = "XML"
        Me.rdoXML.UseVisualStyleBackColor = True
        Me.rdoXML.Visible = False
        '
        'rdoJSON
        '
        Me.rdoJSON.AutoSize = True
        Me.rdoJSON.Enabled = False
        Me.rdoJSON.Location = New System.Drawing.Point(129, 93)
        Me.rdoJSON.Name = "rdoJSON"
        Me.rdoJSON.Size = New System.Drawing.Size(53, 17)
        Me.rdoJSON.TabIndex = 8
        Me.rdoJSON.Text = "JSON"
        Me.rdoJSON.UseVisualStyleBackColor = True
        Me.rdoJSON.Visible = False
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        Me.bgWorker.WorkerSupportsCancellation = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(200, 90)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 138)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.rdoJSON)
        Me.Controls.Add(Me.rdoXML)
        Me.Controls.Add(Me.rdoCSV)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnSetDir)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.txtDir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "findExpires"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDir As System.Windows.Forms.TextBox
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnSetDir As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fldBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents rdoCSV As System.Windows.Forms.RadioButton
    Friend WithEvents rdoXML As System.Windows.Forms.RadioButton
    Friend WithEvents rdoJSON As System.Windows.Forms.RadioButton
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
