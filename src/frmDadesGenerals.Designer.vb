<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDadesGenerals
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDadesGenerals))
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtParaulaClau = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkRecarrec = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtIPC = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtIVA2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtIVA1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.lblPorc = New System.Windows.Forms.Label
        Me.lblImpost = New System.Windows.Forms.Label
        Me.txtImpost = New System.Windows.Forms.TextBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtRE3 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtRE2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRE1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboTipusEmpresa = New System.Windows.Forms.ComboBox
        Me.lblRecarrec = New System.Windows.Forms.Label
        Me.lblIRPF = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboMes = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAny = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtIVA3 = New System.Windows.Forms.TextBox
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkRed
        Me.Label15.Location = New System.Drawing.Point(13, 280)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(336, 29)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Pot protegir les seves dades indicant una paraula clau que serà necessària per ob" & _
            "rir l'empresa."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 315)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "Paraula Clau"
        '
        'txtParaulaClau
        '
        Me.txtParaulaClau.Location = New System.Drawing.Point(169, 312)
        Me.txtParaulaClau.Name = "txtParaulaClau"
        Me.txtParaulaClau.Size = New System.Drawing.Size(180, 20)
        Me.txtParaulaClau.TabIndex = 55
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(325, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "RE"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkRecarrec
        '
        Me.chkRecarrec.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRecarrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRecarrec.Location = New System.Drawing.Point(12, 165)
        Me.chkRecarrec.Name = "chkRecarrec"
        Me.chkRecarrec.Size = New System.Drawing.Size(171, 25)
        Me.chkRecarrec.TabIndex = 37
        Me.chkRecarrec.Text = "Venda al detall"
        Me.chkRecarrec.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(350, 243)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "%"
        '
        'txtIPC
        '
        Me.txtIPC.Location = New System.Drawing.Point(312, 240)
        Me.txtIPC.Name = "txtIPC"
        Me.txtIPC.Size = New System.Drawing.Size(37, 20)
        Me.txtIPC.TabIndex = 41
        Me.txtIPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(291, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "%"
        '
        'txtIVA2
        '
        Me.txtIVA2.Location = New System.Drawing.Point(253, 167)
        Me.txtIVA2.Name = "txtIVA2"
        Me.txtIVA2.Size = New System.Drawing.Size(37, 20)
        Me.txtIVA2.TabIndex = 40
        Me.txtIVA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(263, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "IVA"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(291, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "%"
        '
        'txtIVA1
        '
        Me.txtIVA1.Location = New System.Drawing.Point(253, 139)
        Me.txtIVA1.Name = "txtIVA1"
        Me.txtIVA1.Size = New System.Drawing.Size(37, 20)
        Me.txtIVA1.TabIndex = 39
        Me.txtIVA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(291, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "%"
        '
        'TextBox5
        '
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(253, 112)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(37, 20)
        Me.TextBox5.TabIndex = 42
        Me.TextBox5.Text = "0,00"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPorc
        '
        Me.lblPorc.AutoSize = True
        Me.lblPorc.Location = New System.Drawing.Point(207, 142)
        Me.lblPorc.Name = "lblPorc"
        Me.lblPorc.Size = New System.Drawing.Size(15, 13)
        Me.lblPorc.TabIndex = 38
        Me.lblPorc.Text = "%"
        '
        'lblImpost
        '
        Me.lblImpost.AutoSize = True
        Me.lblImpost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpost.Location = New System.Drawing.Point(12, 142)
        Me.lblImpost.Name = "lblImpost"
        Me.lblImpost.Size = New System.Drawing.Size(119, 13)
        Me.lblImpost.TabIndex = 36
        Me.lblImpost.Text = "Impost de Societats"
        '
        'txtImpost
        '
        Me.txtImpost.Location = New System.Drawing.Point(169, 139)
        Me.txtImpost.Name = "txtImpost"
        Me.txtImpost.Size = New System.Drawing.Size(37, 20)
        Me.txtImpost.TabIndex = 34
        Me.txtImpost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(381, 46)
        Me.ToolStrip2.TabIndex = 58
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnNew
        '
        Me.btnNew.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Image = Global.ValraVia.My.Resources.Resources.FloppyDisk
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(43, 43)
        Me.btnNew.Text = "Desar"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.Panel1.Size = New System.Drawing.Size(381, 30)
        Me.Panel1.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.ValraVia.My.Resources.Resources._58_24x24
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
        Me.Label5.Size = New System.Drawing.Size(130, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Dades Generals"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(350, 197)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "%"
        '
        'txtRE3
        '
        Me.txtRE3.Location = New System.Drawing.Point(312, 194)
        Me.txtRE3.Name = "txtRE3"
        Me.txtRE3.Size = New System.Drawing.Size(37, 20)
        Me.txtRE3.TabIndex = 61
        Me.txtRE3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(350, 170)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "%"
        '
        'txtRE2
        '
        Me.txtRE2.Location = New System.Drawing.Point(312, 167)
        Me.txtRE2.Name = "txtRE2"
        Me.txtRE2.Size = New System.Drawing.Size(37, 20)
        Me.txtRE2.TabIndex = 60
        Me.txtRE2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(350, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "%"
        '
        'txtRE1
        '
        Me.txtRE1.Location = New System.Drawing.Point(312, 139)
        Me.txtRE1.Name = "txtRE1"
        Me.txtRE1.Size = New System.Drawing.Size(37, 20)
        Me.txtRE1.TabIndex = 59
        Me.txtRE1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(350, 115)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "%"
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(312, 112)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(37, 20)
        Me.TextBox4.TabIndex = 62
        Me.TextBox4.Text = "0,00"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Tipus d'Empresa"
        '
        'cboTipusEmpresa
        '
        Me.cboTipusEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipusEmpresa.FormattingEnabled = True
        Me.cboTipusEmpresa.Location = New System.Drawing.Point(16, 112)
        Me.cboTipusEmpresa.Name = "cboTipusEmpresa"
        Me.cboTipusEmpresa.Size = New System.Drawing.Size(206, 21)
        Me.cboTipusEmpresa.TabIndex = 68
        '
        'lblRecarrec
        '
        Me.lblRecarrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecarrec.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblRecarrec.Location = New System.Drawing.Point(12, 185)
        Me.lblRecarrec.Name = "lblRecarrec"
        Me.lblRecarrec.Size = New System.Drawing.Size(210, 29)
        Me.lblRecarrec.TabIndex = 69
        Me.lblRecarrec.Text = "Si marca la casella s'aplicarà el Recàrrec d'Equivalència les compres."
        '
        'lblIRPF
        '
        Me.lblIRPF.AutoSize = True
        Me.lblIRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIRPF.Location = New System.Drawing.Point(13, 142)
        Me.lblIRPF.Name = "lblIRPF"
        Me.lblIRPF.Size = New System.Drawing.Size(184, 13)
        Me.lblIRPF.TabIndex = 70
        Me.lblIRPF.Text = "IRPF Variable segons beneficis"
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.MistyRose
        Me.lblWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(106, 37)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(259, 30)
        Me.lblWarning.TabIndex = 71
        Me.lblWarning.Text = "No pot canviar el tipus d'empresa o els tipus d'IVA si ja ha entrat compres, vende" & _
            "s, inversions o despeses."
        Me.lblWarning.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Inici de l'activitat"
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Location = New System.Drawing.Point(12, 240)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(119, 21)
        Me.cboMes.TabIndex = 73
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(137, 243)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "de"
        '
        'txtAny
        '
        Me.txtAny.Location = New System.Drawing.Point(162, 240)
        Me.txtAny.Name = "txtAny"
        Me.txtAny.Size = New System.Drawing.Size(60, 20)
        Me.txtAny.TabIndex = 75
        Me.txtAny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(263, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "IPC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(291, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "%"
        '
        'txtIVA3
        '
        Me.txtIVA3.Location = New System.Drawing.Point(253, 194)
        Me.txtIVA3.Name = "txtIVA3"
        Me.txtIVA3.Size = New System.Drawing.Size(37, 20)
        Me.txtIVA3.TabIndex = 77
        Me.txtIVA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmDadesGenerals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(381, 351)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtIVA3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAny)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblIRPF)
        Me.Controls.Add(Me.lblRecarrec)
        Me.Controls.Add(Me.cboTipusEmpresa)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtRE3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtRE2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtRE1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtParaulaClau)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkRecarrec)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtIPC)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtIVA2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtIVA1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.lblPorc)
        Me.Controls.Add(Me.lblImpost)
        Me.Controls.Add(Me.txtImpost)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDadesGenerals"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dades Generals"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtParaulaClau As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkRecarrec As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtIPC As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtIVA2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtIVA1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents lblPorc As System.Windows.Forms.Label
    Friend WithEvents lblImpost As System.Windows.Forms.Label
    Friend WithEvents txtImpost As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtRE3 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtRE2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRE1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTipusEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecarrec As System.Windows.Forms.Label
    Friend WithEvents lblIRPF As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAny As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIVA3 As System.Windows.Forms.TextBox
End Class
