<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStocks
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStocks))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAny1 = New System.Windows.Forms.TextBox
        Me.lblAny1 = New System.Windows.Forms.Label
        Me.txtAny2 = New System.Windows.Forms.TextBox
        Me.lblAny2 = New System.Windows.Forms.Label
        Me.txtAny3 = New System.Windows.Forms.TextBox
        Me.lblAny3 = New System.Windows.Forms.Label
        Me.txtAny4 = New System.Windows.Forms.TextBox
        Me.lblAny4 = New System.Windows.Forms.Label
        Me.txtAny5 = New System.Windows.Forms.TextBox
        Me.lblAny5 = New System.Windows.Forms.Label
        Me.txtAny6 = New System.Windows.Forms.TextBox
        Me.lblAny6 = New System.Windows.Forms.Label
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(307, 46)
        Me.ToolStrip2.TabIndex = 99
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.Resources.FloppyDisk
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(43, 43)
        Me.btnSave.Text = "Desar"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.FormTitleBack
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(307, 30)
        Me.Panel1.TabIndex = 98
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources._03_24x24
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(33, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(235, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Valor dels estocs a final d'any"
        '
        'txtAny1
        '
        Me.txtAny1.Location = New System.Drawing.Point(169, 95)
        Me.txtAny1.Name = "txtAny1"
        Me.txtAny1.Size = New System.Drawing.Size(115, 20)
        Me.txtAny1.TabIndex = 1
        Me.txtAny1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAny1
        '
        Me.lblAny1.AutoSize = True
        Me.lblAny1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAny1.Location = New System.Drawing.Point(12, 98)
        Me.lblAny1.Name = "lblAny1"
        Me.lblAny1.Size = New System.Drawing.Size(36, 13)
        Me.lblAny1.TabIndex = 120
        Me.lblAny1.Text = "Import"
        '
        'txtAny2
        '
        Me.txtAny2.Location = New System.Drawing.Point(169, 121)
        Me.txtAny2.Name = "txtAny2"
        Me.txtAny2.Size = New System.Drawing.Size(115, 20)
        Me.txtAny2.TabIndex = 121
        Me.txtAny2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAny2
        '
        Me.lblAny2.AutoSize = True
        Me.lblAny2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAny2.Location = New System.Drawing.Point(12, 124)
        Me.lblAny2.Name = "lblAny2"
        Me.lblAny2.Size = New System.Drawing.Size(36, 13)
        Me.lblAny2.TabIndex = 122
        Me.lblAny2.Text = "Import"
        '
        'txtAny3
        '
        Me.txtAny3.Location = New System.Drawing.Point(169, 147)
        Me.txtAny3.Name = "txtAny3"
        Me.txtAny3.Size = New System.Drawing.Size(115, 20)
        Me.txtAny3.TabIndex = 123
        Me.txtAny3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAny3
        '
        Me.lblAny3.AutoSize = True
        Me.lblAny3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAny3.Location = New System.Drawing.Point(12, 150)
        Me.lblAny3.Name = "lblAny3"
        Me.lblAny3.Size = New System.Drawing.Size(36, 13)
        Me.lblAny3.TabIndex = 124
        Me.lblAny3.Text = "Import"
        '
        'txtAny4
        '
        Me.txtAny4.Location = New System.Drawing.Point(169, 173)
        Me.txtAny4.Name = "txtAny4"
        Me.txtAny4.Size = New System.Drawing.Size(115, 20)
        Me.txtAny4.TabIndex = 125
        Me.txtAny4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAny4
        '
        Me.lblAny4.AutoSize = True
        Me.lblAny4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAny4.Location = New System.Drawing.Point(12, 176)
        Me.lblAny4.Name = "lblAny4"
        Me.lblAny4.Size = New System.Drawing.Size(36, 13)
        Me.lblAny4.TabIndex = 126
        Me.lblAny4.Text = "Import"
        '
        'txtAny5
        '
        Me.txtAny5.Location = New System.Drawing.Point(169, 199)
        Me.txtAny5.Name = "txtAny5"
        Me.txtAny5.Size = New System.Drawing.Size(115, 20)
        Me.txtAny5.TabIndex = 127
        Me.txtAny5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAny5
        '
        Me.lblAny5.AutoSize = True
        Me.lblAny5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAny5.Location = New System.Drawing.Point(12, 202)
        Me.lblAny5.Name = "lblAny5"
        Me.lblAny5.Size = New System.Drawing.Size(36, 13)
        Me.lblAny5.TabIndex = 128
        Me.lblAny5.Text = "Import"
        '
        'txtAny6
        '
        Me.txtAny6.Location = New System.Drawing.Point(169, 225)
        Me.txtAny6.Name = "txtAny6"
        Me.txtAny6.Size = New System.Drawing.Size(115, 20)
        Me.txtAny6.TabIndex = 129
        Me.txtAny6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAny6
        '
        Me.lblAny6.AutoSize = True
        Me.lblAny6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAny6.Location = New System.Drawing.Point(12, 228)
        Me.lblAny6.Name = "lblAny6"
        Me.lblAny6.Size = New System.Drawing.Size(36, 13)
        Me.lblAny6.TabIndex = 130
        Me.lblAny6.Text = "Import"
        '
        'frmStocks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(307, 262)
        Me.Controls.Add(Me.txtAny6)
        Me.Controls.Add(Me.lblAny6)
        Me.Controls.Add(Me.txtAny5)
        Me.Controls.Add(Me.lblAny5)
        Me.Controls.Add(Me.txtAny4)
        Me.Controls.Add(Me.lblAny4)
        Me.Controls.Add(Me.txtAny3)
        Me.Controls.Add(Me.lblAny3)
        Me.Controls.Add(Me.txtAny2)
        Me.Controls.Add(Me.lblAny2)
        Me.Controls.Add(Me.txtAny1)
        Me.Controls.Add(Me.lblAny1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStocks"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Valor estoc"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAny1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAny1 As System.Windows.Forms.Label
    Friend WithEvents txtAny2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAny2 As System.Windows.Forms.Label
    Friend WithEvents txtAny3 As System.Windows.Forms.TextBox
    Friend WithEvents lblAny3 As System.Windows.Forms.Label
    Friend WithEvents txtAny4 As System.Windows.Forms.TextBox
    Friend WithEvents lblAny4 As System.Windows.Forms.Label
    Friend WithEvents txtAny5 As System.Windows.Forms.TextBox
    Friend WithEvents lblAny5 As System.Windows.Forms.Label
    Friend WithEvents txtAny6 As System.Windows.Forms.TextBox
    Friend WithEvents lblAny6 As System.Windows.Forms.Label
End Class
