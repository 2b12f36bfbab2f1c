<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValorRepetir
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
    Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
    Me.bntOK = New System.Windows.Forms.ToolStripButton()
    Me.btnCancel = New System.Windows.Forms.ToolStripButton()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.cboAnyFinal = New System.Windows.Forms.ComboBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.cboMesFinal = New System.Windows.Forms.ComboBox()
    Me.cboAnyInici = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cboMesInici = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cboInterval = New System.Windows.Forms.ComboBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtIncrement = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.ToolStrip2.SuspendLayout
    Me.Panel1.SuspendLayout
    CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
    Me.SuspendLayout
    '
    'ToolStrip2
    '
    Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
    Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bntOK, Me.btnCancel})
    Me.ToolStrip2.Location = New System.Drawing.Point(0, 30)
    Me.ToolStrip2.Name = "ToolStrip2"
    Me.ToolStrip2.Size = New System.Drawing.Size(373, 46)
    Me.ToolStrip2.TabIndex = 64
    Me.ToolStrip2.Text = "ToolStrip2"
    '
    'bntOK
    '
    Me.bntOK.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.bntOK.Image = Global.ValraVia.My.Resources.Resources.preferences
    Me.bntOK.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.bntOK.Name = "bntOK"
    Me.bntOK.Size = New System.Drawing.Size(61, 43)
    Me.bntOK.Text = "Acceptar"
    Me.bntOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'btnCancel
    '
    Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.btnCancel.Image = Global.ValraVia.My.Resources.Resources._error
    Me.btnCancel.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(58, 43)
    Me.btnCancel.Text = "Cancelar"
    Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'Panel1
    '
    Me.Panel1.BackgroundImage = Global.ValraVia.My.Resources.Resources.FormTitleBack
    Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Panel1.Controls.Add(Me.PictureBox1)
    Me.Panel1.Controls.Add(Me.Label5)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(373, 30)
    Me.Panel1.TabIndex = 63
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox1.Image = Global.ValraVia.My.Resources.Resources._56_24x24
    Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
    Me.PictureBox1.TabIndex = 1
    Me.PictureBox1.TabStop = false
    '
    'Label5
    '
    Me.Label5.AutoSize = true
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label5.ForeColor = System.Drawing.Color.White
    Me.Label5.Location = New System.Drawing.Point(33, 8)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(256, 19)
    Me.Label5.TabIndex = 0
    Me.Label5.Text = "Indiqui el periode per la repetició"
    '
    'cboAnyFinal
    '
    Me.cboAnyFinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboAnyFinal.FormattingEnabled = true
    Me.cboAnyFinal.Location = New System.Drawing.Point(234, 120)
    Me.cboAnyFinal.Name = "cboAnyFinal"
    Me.cboAnyFinal.Size = New System.Drawing.Size(93, 21)
    Me.cboAnyFinal.TabIndex = 4
    '
    'Label7
    '
    Me.Label7.AutoSize = true
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label7.Location = New System.Drawing.Point(12, 123)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(29, 13)
    Me.Label7.TabIndex = 114
    Me.Label7.Text = "Final"
    '
    'cboMesFinal
    '
    Me.cboMesFinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboMesFinal.FormattingEnabled = true
    Me.cboMesFinal.Location = New System.Drawing.Point(135, 120)
    Me.cboMesFinal.Name = "cboMesFinal"
    Me.cboMesFinal.Size = New System.Drawing.Size(93, 21)
    Me.cboMesFinal.TabIndex = 3
    '
    'cboAnyInici
    '
    Me.cboAnyInici.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboAnyInici.FormattingEnabled = true
    Me.cboAnyInici.Location = New System.Drawing.Point(234, 93)
    Me.cboAnyInici.Name = "cboAnyInici"
    Me.cboAnyInici.Size = New System.Drawing.Size(93, 21)
    Me.cboAnyInici.TabIndex = 2
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label2.Location = New System.Drawing.Point(12, 96)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(26, 13)
    Me.Label2.TabIndex = 113
    Me.Label2.Text = "Inici"
    '
    'cboMesInici
    '
    Me.cboMesInici.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboMesInici.FormattingEnabled = true
    Me.cboMesInici.Location = New System.Drawing.Point(135, 93)
    Me.cboMesInici.Name = "cboMesInici"
    Me.cboMesInici.Size = New System.Drawing.Size(93, 21)
    Me.cboMesInici.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label1.Location = New System.Drawing.Point(12, 151)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(42, 13)
    Me.Label1.TabIndex = 116
    Me.Label1.Text = "Interval"
    '
    'cboInterval
    '
    Me.cboInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboInterval.FormattingEnabled = true
    Me.cboInterval.Location = New System.Drawing.Point(135, 148)
    Me.cboInterval.Name = "cboInterval"
    Me.cboInterval.Size = New System.Drawing.Size(192, 21)
    Me.cboInterval.TabIndex = 115
    '
    'Label3
    '
    Me.Label3.AutoSize = true
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label3.Location = New System.Drawing.Point(12, 178)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(83, 13)
    Me.Label3.TabIndex = 118
    Me.Label3.Text = "Increment anual"
    '
    'txtIncrement
    '
    Me.txtIncrement.Location = New System.Drawing.Point(135, 175)
    Me.txtIncrement.Name = "txtIncrement"
    Me.txtIncrement.Size = New System.Drawing.Size(71, 20)
    Me.txtIncrement.TabIndex = 119
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label4.Location = New System.Drawing.Point(206, 178)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(15, 13)
    Me.Label4.TabIndex = 120
    Me.Label4.Text = "%"
    '
    'frmValorRepetir
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(373, 205)
    Me.ControlBox = false
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.txtIncrement)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.cboInterval)
    Me.Controls.Add(Me.cboAnyFinal)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.cboMesFinal)
    Me.Controls.Add(Me.cboAnyInici)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.cboMesInici)
    Me.Controls.Add(Me.ToolStrip2)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = true
    Me.Name = "frmValorRepetir"
    Me.ShowIcon = false
    Me.ShowInTaskbar = false
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Repetir"
    Me.ToolStrip2.ResumeLayout(false)
    Me.ToolStrip2.PerformLayout
    Me.Panel1.ResumeLayout(false)
    Me.Panel1.PerformLayout
    CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents bntOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAnyFinal As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboMesFinal As System.Windows.Forms.ComboBox
    Friend WithEvents cboAnyInici As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMesInici As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboInterval As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIncrement As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
