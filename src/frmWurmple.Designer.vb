<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWurmple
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
        Me.components = New System.ComponentModel.Container()
        Me.prgStarter = New System.Windows.Forms.ProgressBar()
        Me.prgWurmple = New System.Windows.Forms.ProgressBar()
        Me.grpBattle = New System.Windows.Forms.GroupBox()
        Me.btnEmber = New System.Windows.Forms.Button()
        Me.btnWaterGun = New System.Windows.Forms.Button()
        Me.btnAbsorb = New System.Windows.Forms.Button()
        Me.btnScratch = New System.Windows.Forms.Button()
        Me.btnGrowl = New System.Windows.Forms.Button()
        Me.btnTackle = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.btnPound = New System.Windows.Forms.Button()
        Me.picWurmple = New System.Windows.Forms.PictureBox()
        Me.picYou = New System.Windows.Forms.PictureBox()
        Me.lblYoulvl = New System.Windows.Forms.Label()
        Me.lblWurmplelvl = New System.Windows.Forms.Label()
        Me.lblBurn = New System.Windows.Forms.Label()
        Me.tmrEmberAnimate = New System.Windows.Forms.Timer(Me.components)
        Me.grpBattle.SuspendLayout()
        CType(Me.picWurmple, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picYou, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'prgStarter
        '
        Me.prgStarter.ForeColor = System.Drawing.Color.Lime
        Me.prgStarter.Location = New System.Drawing.Point(166, 137)
        Me.prgStarter.Maximum = 18
        Me.prgStarter.Name = "prgStarter"
        Me.prgStarter.Size = New System.Drawing.Size(100, 23)
        Me.prgStarter.TabIndex = 9
        Me.prgStarter.Value = 18
        '
        'prgWurmple
        '
        Me.prgWurmple.ForeColor = System.Drawing.Color.Lime
        Me.prgWurmple.Location = New System.Drawing.Point(12, 12)
        Me.prgWurmple.Maximum = 18
        Me.prgWurmple.Name = "prgWurmple"
        Me.prgWurmple.Size = New System.Drawing.Size(100, 23)
        Me.prgWurmple.TabIndex = 8
        Me.prgWurmple.Value = 18
        '
        'grpBattle
        '
        Me.grpBattle.Controls.Add(Me.btnEmber)
        Me.grpBattle.Controls.Add(Me.btnWaterGun)
        Me.grpBattle.Controls.Add(Me.btnAbsorb)
        Me.grpBattle.Controls.Add(Me.btnScratch)
        Me.grpBattle.Controls.Add(Me.btnGrowl)
        Me.grpBattle.Controls.Add(Me.btnTackle)
        Me.grpBattle.Controls.Add(Me.btnLeer)
        Me.grpBattle.Controls.Add(Me.btnPound)
        Me.grpBattle.Location = New System.Drawing.Point(104, 166)
        Me.grpBattle.Name = "grpBattle"
        Me.grpBattle.Size = New System.Drawing.Size(168, 84)
        Me.grpBattle.TabIndex = 7
        Me.grpBattle.TabStop = False
        '
        'btnEmber
        '
        Me.btnEmber.Location = New System.Drawing.Point(44, 19)
        Me.btnEmber.Name = "btnEmber"
        Me.btnEmber.Size = New System.Drawing.Size(75, 23)
        Me.btnEmber.TabIndex = 8
        Me.btnEmber.Text = "Ember"
        Me.btnEmber.UseVisualStyleBackColor = True
        '
        'btnWaterGun
        '
        Me.btnWaterGun.Location = New System.Drawing.Point(44, 19)
        Me.btnWaterGun.Name = "btnWaterGun"
        Me.btnWaterGun.Size = New System.Drawing.Size(75, 23)
        Me.btnWaterGun.TabIndex = 7
        Me.btnWaterGun.Text = "Water Gun"
        Me.btnWaterGun.UseVisualStyleBackColor = True
        '
        'btnAbsorb
        '
        Me.btnAbsorb.Location = New System.Drawing.Point(44, 19)
        Me.btnAbsorb.Name = "btnAbsorb"
        Me.btnAbsorb.Size = New System.Drawing.Size(75, 23)
        Me.btnAbsorb.TabIndex = 6
        Me.btnAbsorb.Text = "Absorb"
        Me.btnAbsorb.UseVisualStyleBackColor = True
        '
        'btnScratch
        '
        Me.btnScratch.Location = New System.Drawing.Point(6, 55)
        Me.btnScratch.Name = "btnScratch"
        Me.btnScratch.Size = New System.Drawing.Size(75, 23)
        Me.btnScratch.TabIndex = 5
        Me.btnScratch.Text = "Scratch"
        Me.btnScratch.UseVisualStyleBackColor = True
        '
        'btnGrowl
        '
        Me.btnGrowl.Location = New System.Drawing.Point(87, 55)
        Me.btnGrowl.Name = "btnGrowl"
        Me.btnGrowl.Size = New System.Drawing.Size(75, 23)
        Me.btnGrowl.TabIndex = 5
        Me.btnGrowl.Text = "Growl"
        Me.btnGrowl.UseVisualStyleBackColor = True
        '
        'btnTackle
        '
        Me.btnTackle.Location = New System.Drawing.Point(6, 55)
        Me.btnTackle.Name = "btnTackle"
        Me.btnTackle.Size = New System.Drawing.Size(75, 23)
        Me.btnTackle.TabIndex = 2
        Me.btnTackle.Text = "Tackle"
        Me.btnTackle.UseVisualStyleBackColor = True
        '
        'btnLeer
        '
        Me.btnLeer.Location = New System.Drawing.Point(87, 55)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(75, 23)
        Me.btnLeer.TabIndex = 1
        Me.btnLeer.Text = "Leer"
        Me.btnLeer.UseVisualStyleBackColor = True
        '
        'btnPound
        '
        Me.btnPound.Location = New System.Drawing.Point(6, 55)
        Me.btnPound.Name = "btnPound"
        Me.btnPound.Size = New System.Drawing.Size(75, 23)
        Me.btnPound.TabIndex = 0
        Me.btnPound.Text = "Pound"
        Me.btnPound.UseVisualStyleBackColor = True
        '
        'picWurmple
        '
        Me.picWurmple.Image = My.Resources.Resources.Wurmple
        Me.picWurmple.Location = New System.Drawing.Point(206, 12)
        Me.picWurmple.Name = "picWurmple"
        Me.picWurmple.Size = New System.Drawing.Size(60, 68)
        Me.picWurmple.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picWurmple.TabIndex = 6
        Me.picWurmple.TabStop = False
        '
        'picYou
        '
        Me.picYou.Location = New System.Drawing.Point(12, 179)
        Me.picYou.Name = "picYou"
        Me.picYou.Size = New System.Drawing.Size(51, 71)
        Me.picYou.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picYou.TabIndex = 5
        Me.picYou.TabStop = False
        '
        'lblYoulvl
        '
        Me.lblYoulvl.AutoSize = True
        Me.lblYoulvl.Location = New System.Drawing.Point(21, 160)
        Me.lblYoulvl.Name = "lblYoulvl"
        Me.lblYoulvl.Size = New System.Drawing.Size(42, 13)
        Me.lblYoulvl.TabIndex = 10
        Me.lblYoulvl.Text = "Level 6"
        '
        'lblWurmplelvl
        '
        Me.lblWurmplelvl.AutoSize = True
        Me.lblWurmplelvl.Location = New System.Drawing.Point(158, 41)
        Me.lblWurmplelvl.Name = "lblWurmplelvl"
        Me.lblWurmplelvl.Size = New System.Drawing.Size(42, 13)
        Me.lblWurmplelvl.TabIndex = 11
        Me.lblWurmplelvl.Text = "Level 3"
        '
        'lblBurn
        '
        Me.lblBurn.AutoSize = True
        Me.lblBurn.BackColor = System.Drawing.Color.White
        Me.lblBurn.ForeColor = System.Drawing.Color.White
        Me.lblBurn.Location = New System.Drawing.Point(227, 83)
        Me.lblBurn.Name = "lblBurn"
        Me.lblBurn.Size = New System.Drawing.Size(41, 13)
        Me.lblBurn.TabIndex = 12
        Me.lblBurn.Text = "Burned"
        '
        'tmrEmberAnimate
        '
        Me.tmrEmberAnimate.Interval = 10
        '
        'frmWurmple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.lblBurn)
        Me.Controls.Add(Me.lblWurmplelvl)
        Me.Controls.Add(Me.lblYoulvl)
        Me.Controls.Add(Me.prgStarter)
        Me.Controls.Add(Me.prgWurmple)
        Me.Controls.Add(Me.grpBattle)
        Me.Controls.Add(Me.picWurmple)
        Me.Controls.Add(Me.picYou)
        Me.Name = "frmWurmple"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VS Wurmple"
        Me.grpBattle.ResumeLayout(False)
        CType(Me.picWurmple, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYou, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents prgStarter As System.Windows.Forms.ProgressBar
    Friend WithEvents prgWurmple As System.Windows.Forms.ProgressBar
    Friend WithEvents grpBattle As System.Windows.Forms.GroupBox
    Friend WithEvents btnScratch As System.Windows.Forms.Button
    Friend WithEvents btnGrowl As System.Windows.Forms.Button
    Friend WithEvents btnTackle As System.Windows.Forms.Button
    Friend WithEvents btnLeer As System.Windows.Forms.Button
    Friend WithEvents btnPound As System.Windows.Forms.Button
    Friend WithEvents picWurmple As System.Windows.Forms.PictureBox
    Friend WithEvents picYou As System.Windows.Forms.PictureBox
    Friend WithEvents lblYoulvl As System.Windows.Forms.Label
    Friend WithEvents lblWurmplelvl As System.Windows.Forms.Label
    Friend WithEvents btnEmber As System.Windows.Forms.Button
    Friend WithEvents btnWaterGun As System.Windows.Forms.Button
    Friend WithEvents btnAbsorb As System.Windows.Forms.Button
    Friend WithEvents lblBurn As System.Windows.Forms.Label
    Friend WithEvents tmrEmberAnimate As System.Windows.Forms.Timer
End Class
