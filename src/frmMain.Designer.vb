<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.optM = New System.Windows.Forms.RadioButton()
        Me.opt9 = New System.Windows.Forms.RadioButton()
        Me.opt5 = New System.Windows.Forms.RadioButton()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.opt6 = New System.Windows.Forms.RadioButton()
        Me.opt7 = New System.Windows.Forms.RadioButton()
        Me.opt8 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optInvisible = New System.Windows.Forms.RadioButton()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Location = New System.Drawing.Point(8, 19)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(227, 17)
        Me.optAll.TabIndex = 4
        Me.optAll.Text = "All Points Displayed  - (Very long load time.)"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'optM
        '
        Me.optM.AutoSize = True
        Me.optM.Location = New System.Drawing.Point(8, 65)
        Me.optM.Name = "optM"
        Me.optM.Size = New System.Drawing.Size(52, 17)
        Me.optM.TabIndex = 5
        Me.optM.Text = "Metro"
        Me.optM.UseVisualStyleBackColor = True
        '
        'opt9
        '
        Me.opt9.AutoSize = True
        Me.opt9.Location = New System.Drawing.Point(8, 88)
        Me.opt9.Name = "opt9"
        Me.opt9.Size = New System.Drawing.Size(76, 17)
        Me.opt9.TabIndex = 6
        Me.opt9.Text = "Metro East"
        Me.opt9.UseVisualStyleBackColor = True
        '
        'opt5
        '
        Me.opt5.AutoSize = True
        Me.opt5.Location = New System.Drawing.Point(8, 111)
        Me.opt5.Name = "opt5"
        Me.opt5.Size = New System.Drawing.Size(80, 17)
        Me.opt5.TabIndex = 7
        Me.opt5.Text = "Metro West"
        Me.opt5.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Location = New System.Drawing.Point(8, 134)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(106, 17)
        Me.opt1.TabIndex = 8
        Me.opt1.Text = "District 1 - Duluth"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Location = New System.Drawing.Point(8, 157)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(108, 17)
        Me.opt2.TabIndex = 9
        Me.opt2.Text = "District 2 - Bemidji"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Location = New System.Drawing.Point(148, 65)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(114, 17)
        Me.opt3.TabIndex = 10
        Me.opt3.Text = "District 3 - Brainerd"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.Location = New System.Drawing.Point(148, 88)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(138, 17)
        Me.opt4.TabIndex = 11
        Me.opt4.Text = "District 4 - Detroit Lakes"
        Me.opt4.UseVisualStyleBackColor = True
        '
        'opt6
        '
        Me.opt6.AutoSize = True
        Me.opt6.Location = New System.Drawing.Point(148, 111)
        Me.opt6.Name = "opt6"
        Me.opt6.Size = New System.Drawing.Size(124, 17)
        Me.opt6.TabIndex = 12
        Me.opt6.Text = "District 6 - Rochester"
        Me.opt6.UseVisualStyleBackColor = True
        '
        'opt7
        '
        Me.opt7.AutoSize = True
        Me.opt7.Location = New System.Drawing.Point(148, 134)
        Me.opt7.Name = "opt7"
        Me.opt7.Size = New System.Drawing.Size(117, 17)
        Me.opt7.TabIndex = 13
        Me.opt7.Text = "District 7 - Mankato"
        Me.opt7.UseVisualStyleBackColor = True
        '
        'opt8
        '
        Me.opt8.AutoSize = True
        Me.opt8.Location = New System.Drawing.Point(148, 157)
        Me.opt8.Name = "opt8"
        Me.opt8.Size = New System.Drawing.Size(109, 17)
        Me.opt8.TabIndex = 14
        Me.opt8.Text = "District 8 - Willmar"
        Me.opt8.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optInvisible)
        Me.GroupBox1.Controls.Add(Me.opt8)
        Me.GroupBox1.Controls.Add(Me.optAll)
        Me.GroupBox1.Controls.Add(Me.optM)
        Me.GroupBox1.Controls.Add(Me.opt9)
        Me.GroupBox1.Controls.Add(Me.opt5)
        Me.GroupBox1.Controls.Add(Me.opt1)
        Me.GroupBox1.Controls.Add(Me.opt2)
        Me.GroupBox1.Controls.Add(Me.opt3)
        Me.GroupBox1.Controls.Add(Me.opt4)
        Me.GroupBox1.Controls.Add(Me.opt6)
        Me.GroupBox1.Controls.Add(Me.opt7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(293, 184)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select a File by Location"
        '
        'optInvisible
        '
        Me.optInvisible.AutoSize = True
        Me.optInvisible.Checked = True
        Me.optInvisible.Location = New System.Drawing.Point(8, 42)
        Me.optInvisible.Name = "optInvisible"
        Me.optInvisible.Size = New System.Drawing.Size(208, 17)
        Me.optInvisible.TabIndex = 15
        Me.optInvisible.TabStop = True
        Me.optInvisible.Text = "All Points Display Off  - (Fast load time.)"
        Me.optInvisible.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExit.Location = New System.Drawing.Point(221, 206)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(58, 23)
        Me.btnExit.TabIndex = 95
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnContinue
        '
        Me.btnContinue.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnContinue.Location = New System.Drawing.Point(128, 206)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(58, 23)
        Me.btnContinue.TabIndex = 96
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = False
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAbout.Location = New System.Drawing.Point(35, 206)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(58, 23)
        Me.btnAbout.TabIndex = 97
        Me.btnAbout.Text = "About"
        Me.btnAbout.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(320, 238)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View PrideRio Geodetic Control Points"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents optAll As RadioButton
    Friend WithEvents optM As RadioButton
    Friend WithEvents opt9 As RadioButton
    Friend WithEvents opt5 As RadioButton
    Friend WithEvents opt1 As RadioButton
    Friend WithEvents opt2 As RadioButton
    Friend WithEvents opt3 As RadioButton
    Friend WithEvents opt4 As RadioButton
    Friend WithEvents opt6 As RadioButton
    Friend WithEvents opt7 As RadioButton
    Friend WithEvents opt8 As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnExit As Button
    Friend WithEvents btnContinue As Button
    Friend WithEvents btnAbout As Button
    Friend WithEvents optInvisible As RadioButton
End Class
