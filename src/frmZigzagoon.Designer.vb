<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZigzagoon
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
        Me.grpBattle = New System.Windows.Forms.GroupBox()
        Me.btnScratch = New System.Windows.Forms.Button()
        Me.btnGrowl = New System.Windows.Forms.Button()
        Me.btnTackle = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.btnPound = New System.Windows.Forms.Button()
        Me.prgZigzagoonHP = New System.Windows.Forms.ProgressBar()
        Me.prgStarter = New System.Windows.Forms.ProgressBar()
        Me.lblZiglvl = New System.Windows.Forms.Label()
        Me.lblyoulvl = New System.Windows.Forms.Label()
        Me.picZigzagoon = New System.Windows.Forms.PictureBox()
        Me.picYou = New System.Windows.Forms.PictureBox()
        Me.grpBattle.SuspendLayout()
        CType(Me.picZigzagoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picYou, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBattle
        '
        Me.grpBattle.Controls.Add(Me.btnScratch)
        Me.grpBattle.Controls.Add(Me.btnGrowl)
        Me.grpBattle.Controls.Add(Me.btnTackle)
        Me.grpBattle.Controls.Add(Me.btnLeer)
        Me.grpBattle.Controls.Add(Me.btnPound)
        Me.grpBattle.Location = New System.Drawing.Point(104, 179)
        Me.grpBattle.Name = "grpBattle"
        Me.grpBattle.Size = New System.Drawing.Size(168, 71)
        Me.grpBattle.TabIndex = 2
        Me.grpBattle.TabStop = False
        '
        'btnScratch
        '
        Me.btnScratch.Location = New System.Drawing.Point(6, 28)
        Me.btnScratch.Name = "btnScratch"
        Me.btnScratch.Size = New System.Drawing.Size(75, 23)
        Me.btnScratch.TabIndex = 5
        Me.btnScratch.Text = "Scratch"
        Me.btnScratch.UseVisualStyleBackColor = True
        '
        'btnGrowl
        '
        Me.btnGrowl.Location = New System.Drawing.Point(87, 28)
        Me.btnGrowl.Name = "btnGrowl"
        Me.btnGrowl.Size = New System.Drawing.Size(75, 23)
        Me.btnGrowl.TabIndex = 5
        Me.btnGrowl.Text = "Growl"
        Me.btnGrowl.UseVisualStyleBackColor = True
        '
        'btnTackle
        '
        Me.btnTackle.Location = New System.Drawing.Point(6, 28)
        Me.btnTackle.Name = "btnTackle"
        Me.btnTackle.Size = New System.Drawing.Size(75, 23)
        Me.btnTackle.TabIndex = 2
        Me.btnTackle.Text = "Tackle"
        Me.btnTackle.UseVisualStyleBackColor = True
        '
        'btnLeer
        '
        Me.btnLeer.Location = New System.Drawing.Point(87, 28)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(75, 23)
        Me.btnLeer.TabIndex = 1
        Me.btnLeer.Text = "Leer"
        Me.btnLeer.UseVisualStyleBackColor = True
        '
        'btnPound
        '
        Me.btnPound.Location = New System.Drawing.Point(6, 28)
        Me.btnPound.Name = "btnPound"
        Me.btnPound.Size = New System.Drawing.Size(75, 23)
        Me.btnPound.TabIndex = 0
        Me.btnPound.Text = "Pound"
        Me.btnPound.UseVisualStyleBackColor = True
        '
        'prgZigzagoonHP
        '
        Me.prgZigzagoonHP.ForeColor = System.Drawing.Color.Lime
        Me.prgZigzagoonHP.Location = New System.Drawing.Point(12, 12)
        Me.prgZigzagoonHP.Maximum = 18
        Me.prgZigzagoonHP.Name = "prgZigzagoonHP"
        Me.prgZigzagoonHP.Size = New System.Drawing.Size(100, 23)
        Me.prgZigzagoonHP.TabIndex = 3
        Me.prgZigzagoonHP.Value = 18
        '
        'prgStarter
        '
        Me.prgStarter.ForeColor = System.Drawing.Color.Lime
        Me.prgStarter.Location = New System.Drawing.Point(166, 150)
        Me.prgStarter.Maximum = 18
        Me.prgStarter.Name = "prgStarter"
        Me.prgStarter.Size = New System.Drawing.Size(100, 23)
        Me.prgStarter.TabIndex = 4
        Me.prgStarter.Value = 18
        '
        'lblZiglvl
        '
        Me.lblZiglvl.AutoSize = True
        Me.lblZiglvl.Location = New System.Drawing.Point(161, 64)
        Me.lblZiglvl.Name = "lblZiglvl"
        Me.lblZiglvl.Size = New System.Drawing.Size(42, 13)
        Me.lblZiglvl.TabIndex = 5
        Me.lblZiglvl.Text = "Level 5"
        '
        'lblyoulvl
        '
        Me.lblyoulvl.AutoSize = True
        Me.lblyoulvl.Location = New System.Drawing.Point(21, 160)
        Me.lblyoulvl.Name = "lblyoulvl"
        Me.lblyoulvl.Size = New System.Drawing.Size(42, 13)
        Me.lblyoulvl.TabIndex = 6
        Me.lblyoulvl.Text = "Level 5"
        '
        'picZigzagoon
        '
        Me.picZigzagoon.Image = My.Resources.Resources.Zigzagoon
        Me.picZigzagoon.Location = New System.Drawing.Point(206, 45)
        Me.picZigzagoon.Name = "picZigzagoon"
        Me.picZigzagoon.Size = New System.Drawing.Size(66, 50)
        Me.picZigzagoon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picZigzagoon.TabIndex = 1
        Me.picZigzagoon.TabStop = False
        '
        'picYou
        '
        Me.picYou.Location = New System.Drawing.Point(12, 179)
        Me.picYou.Name = "picYou"
        Me.picYou.Size = New System.Drawing.Size(51, 71)
        Me.picYou.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picYou.TabIndex = 0
        Me.picYou.TabStop = False
        '
        'frmZigzagoon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.lblyoulvl)
        Me.Controls.Add(Me.lblZiglvl)
        Me.Controls.Add(Me.prgStarter)
        Me.Controls.Add(Me.prgZigzagoonHP)
        Me.Controls.Add(Me.grpBattle)
        Me.Controls.Add(Me.picZigzagoon)
        Me.Controls.Add(Me.picYou)
        Me.Name = "frmZigzagoon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VS Zigzagoon"
        Me.grpBattle.ResumeLayout(False)
        CType(Me.picZigzagoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYou, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picYou As System.Windows.Forms.PictureBox
    Friend WithEvents picZigzagoon As System.Windows.Forms.PictureBox
    Friend WithEvents grpBattle As System.Windows.Forms.GroupBox
    Friend WithEvents btnPound As System.Windows.Forms.Button
    Friend WithEvents btnLeer As System.Windows.Forms.Button
    Friend WithEvents prgZigzagoonHP As System.Windows.Forms.ProgressBar
    Friend WithEvents prgStarter As System.Windows.Forms.ProgressBar
    Friend WithEvents btnGrowl As System.Windows.Forms.Button
    Friend WithEvents btnTackle As System.Windows.Forms.Button
    Friend WithEvents btnScratch As System.Windows.Forms.Button
    Friend WithEvents lblZiglvl As System.Windows.Forms.Label
    Friend WithEvents lblyoulvl As System.Windows.Forms.Label
End Class
