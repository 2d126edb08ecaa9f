<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStarter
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
        Me.picTorchic = New System.Windows.Forms.PictureBox()
        Me.picMudkip = New System.Windows.Forms.PictureBox()
        Me.picTreecko = New System.Windows.Forms.PictureBox()
        Me.lblTreecko = New System.Windows.Forms.Label()
        Me.lblMudkip = New System.Windows.Forms.Label()
        Me.lblTorchic = New System.Windows.Forms.Label()
        Me.lblGrass = New System.Windows.Forms.Label()
        Me.lblWater = New System.Windows.Forms.Label()
        Me.lblFire = New System.Windows.Forms.Label()
        CType(Me.picTorchic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMudkip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTreecko, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTorchic
        '
        Me.picTorchic.Image = My.Resources.Resources.Torchic
        Me.picTorchic.Location = New System.Drawing.Point(224, 97)
        Me.picTorchic.Name = "picTorchic"
        Me.picTorchic.Size = New System.Drawing.Size(48, 69)
        Me.picTorchic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTorchic.TabIndex = 2
        Me.picTorchic.TabStop = False
        '
        'picMudkip
        '
        Me.picMudkip.Image = My.Resources.Resources.Mudkip
        Me.picMudkip.Location = New System.Drawing.Point(118, 97)
        Me.picMudkip.Name = "picMudkip"
        Me.picMudkip.Size = New System.Drawing.Size(48, 69)
        Me.picMudkip.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMudkip.TabIndex = 1
        Me.picMudkip.TabStop = False
        '
        'picTreecko
        '
        Me.picTreecko.Image = My.Resources.Resources.treecko
        Me.picTreecko.Location = New System.Drawing.Point(12, 97)
        Me.picTreecko.Name = "picTreecko"
        Me.picTreecko.Size = New System.Drawing.Size(48, 69)
        Me.picTreecko.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTreecko.TabIndex = 0
        Me.picTreecko.TabStop = False
        '
        'lblTreecko
        '
        Me.lblTreecko.AutoSize = True
        Me.lblTreecko.Location = New System.Drawing.Point(9, 81)
        Me.lblTreecko.Name = "lblTreecko"
        Me.lblTreecko.Size = New System.Drawing.Size(50, 13)
        Me.lblTreecko.TabIndex = 3
        Me.lblTreecko.Text = "Treecko "
        '
        'lblMudkip
        '
        Me.lblMudkip.AutoSize = True
        Me.lblMudkip.Location = New System.Drawing.Point(115, 81)
        Me.lblMudkip.Name = "lblMudkip"
        Me.lblMudkip.Size = New System.Drawing.Size(42, 13)
        Me.lblMudkip.TabIndex = 4
        Me.lblMudkip.Text = "Mudkip"
        '
        'lblTorchic
        '
        Me.lblTorchic.AutoSize = True
        Me.lblTorchic.Location = New System.Drawing.Point(221, 81)
        Me.lblTorchic.Name = "lblTorchic"
        Me.lblTorchic.Size = New System.Drawing.Size(43, 13)
        Me.lblTorchic.TabIndex = 5
        Me.lblTorchic.Text = "Torchic"
        '
        'lblGrass
        '
        Me.lblGrass.AutoSize = True
        Me.lblGrass.ForeColor = System.Drawing.Color.Lime
        Me.lblGrass.Location = New System.Drawing.Point(12, 169)
        Me.lblGrass.Name = "lblGrass"
        Me.lblGrass.Size = New System.Drawing.Size(34, 13)
        Me.lblGrass.TabIndex = 6
        Me.lblGrass.Text = "Grass"
        '
        'lblWater
        '
        Me.lblWater.AutoSize = True
        Me.lblWater.ForeColor = System.Drawing.Color.Aqua
        Me.lblWater.Location = New System.Drawing.Point(115, 169)
        Me.lblWater.Name = "lblWater"
        Me.lblWater.Size = New System.Drawing.Size(36, 13)
        Me.lblWater.TabIndex = 7
        Me.lblWater.Text = "Water"
        '
        'lblFire
        '
        Me.lblFire.AutoSize = True
        Me.lblFire.ForeColor = System.Drawing.Color.Red
        Me.lblFire.Location = New System.Drawing.Point(221, 169)
        Me.lblFire.Name = "lblFire"
        Me.lblFire.Size = New System.Drawing.Size(24, 13)
        Me.lblFire.TabIndex = 8
        Me.lblFire.Text = "Fire"
        '
        'frmStarter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.lblFire)
        Me.Controls.Add(Me.lblWater)
        Me.Controls.Add(Me.lblGrass)
        Me.Controls.Add(Me.lblTorchic)
        Me.Controls.Add(Me.lblMudkip)
        Me.Controls.Add(Me.lblTreecko)
        Me.Controls.Add(Me.picTorchic)
        Me.Controls.Add(Me.picMudkip)
        Me.Controls.Add(Me.picTreecko)
        Me.Name = "frmStarter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pick your Fighter"
        CType(Me.picTorchic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMudkip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTreecko, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTreecko As System.Windows.Forms.PictureBox
    Friend WithEvents picMudkip As System.Windows.Forms.PictureBox
    Friend WithEvents picTorchic As System.Windows.Forms.PictureBox
    Friend WithEvents lblTreecko As System.Windows.Forms.Label
    Friend WithEvents lblMudkip As System.Windows.Forms.Label
    Friend WithEvents lblTorchic As System.Windows.Forms.Label
    Friend WithEvents lblGrass As System.Windows.Forms.Label
    Friend WithEvents lblWater As System.Windows.Forms.Label
    Friend WithEvents lblFire As System.Windows.Forms.Label
End Class
