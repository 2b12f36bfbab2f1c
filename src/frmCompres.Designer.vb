<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompres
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompres))
        Me.btnNew = New System.Windows.Forms.ToolStripButton()
        Me.btnRepeat = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescripcio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.cboPeriode = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboIVA = New System.Windows.Forms.ComboBox()
        Me.txtImportIVA = New System.Windows.Forms.TextBox()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkAdd = New System.Windows.Forms.LinkLabel()
        Me.FlexGrid = New System.Windows.Forms.DataGridView()
        Me.Descripcio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorAdquisició = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblRecarrec = New System.Windows.Forms.Label()
        Me.txtMargeVenda = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblParent = New System.Windows.Forms.ToolStripLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNew
        '
        Me.btnNew.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Image = My.Resources.Resources.FloppyDisk
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(43, 43)
        Me.btnNew.Text = "Desar"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnRepeat
        '
        Me.btnRepeat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRepeat.Image = My.Resources.Resources.saveall
        Me.btnRepeat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRepeat.Name = "btnRepeat"
        Me.btnRepeat.Size = New System.Drawing.Size(94, 43)
        Me.btnRepeat.Text = "Repetir i Desar"
        Me.btnRepeat.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Descripció de la compra"
        '
        'txtDescripcio
        '
        Me.txtDescripcio.Location = New System.Drawing.Point(169, 91)
        Me.txtDescripcio.Multiline = True
        Me.txtDescripcio.Name = "txtDescripcio"
        Me.txtDescripcio.Size = New System.Drawing.Size(411, 39)
        Me.txtDescripcio.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Valor d'adquisicio"
        '
        'txtImport
        '
        Me.txtImport.Location = New System.Drawing.Point(169, 136)
        Me.txtImport.Name = "txtImport"
        Me.txtImport.Size = New System.Drawing.Size(132, 20)
        Me.txtImport.TabIndex = 3
        Me.txtImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboPeriode
        '
        Me.cboPeriode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPeriode.FormattingEnabled = True
        Me.cboPeriode.Location = New System.Drawing.Point(169, 162)
        Me.cboPeriode.Name = "cboPeriode"
        Me.cboPeriode.Size = New System.Drawing.Size(132, 21)
        Me.cboPeriode.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Periode d'adquisició"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(308, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "% IVA"
        '
        'cboIVA
        '
        Me.cboIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIVA.FormattingEnabled = True
        Me.cboIVA.Location = New System.Drawing.Point(354, 135)
        Me.cboIVA.Name = "cboIVA"
        Me.cboIVA.Size = New System.Drawing.Size(71, 21)
        Me.cboIVA.TabIndex = 4
        '
        'txtImportIVA
        '
        Me.txtImportIVA.Enabled = False
        Me.txtImportIVA.Location = New System.Drawing.Point(434, 136)
        Me.txtImportIVA.Name = "txtImportIVA"
        Me.txtImportIVA.Size = New System.Drawing.Size(146, 20)
        Me.txtImportIVA.TabIndex = 75
        Me.txtImportIVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lnkDelete
        '
        Me.lnkDelete.Image = My.Resources.Resources.DeleteHS1
        Me.lnkDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkDelete.Location = New System.Drawing.Point(468, 289)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(112, 16)
        Me.lnkDelete.TabIndex = 83
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Esborrar pagament"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkAdd
        '
        Me.lnkAdd.Image = My.Resources.Resources.NewDocumentHS1
        Me.lnkAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkAdd.Location = New System.Drawing.Point(360, 289)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(102, 16)
        Me.lnkAdd.TabIndex = 82
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Afegir pagament"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlexGrid
        '
        Me.FlexGrid.AllowUserToAddRows = False
        Me.FlexGrid.AllowUserToDeleteRows = False
        Me.FlexGrid.AllowUserToResizeRows = False
        Me.FlexGrid.BackgroundColor = System.Drawing.Color.White
        Me.FlexGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FlexGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FlexGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descripcio, Me.Tipus, Me.ValorAdquisició})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FlexGrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.FlexGrid.GridColor = System.Drawing.Color.White
        Me.FlexGrid.Location = New System.Drawing.Point(12, 308)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.RowHeadersVisible = False
        Me.FlexGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FlexGrid.Size = New System.Drawing.Size(568, 180)
        Me.FlexGrid.TabIndex = 81
        '
        'Descripcio
        '
        Me.Descripcio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descripcio.HeaderText = "Periode"
        Me.Descripcio.Name = "Descripcio"
        Me.Descripcio.ReadOnly = True
        Me.Descripcio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Tipus
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Tipus.DefaultCellStyle = DataGridViewCellStyle9
        Me.Tipus.HeaderText = "Import"
        Me.Tipus.Name = "Tipus"
        Me.Tipus.ReadOnly = True
        Me.Tipus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Tipus.Width = 150
        '
        'ValorAdquisició
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ValorAdquisició.DefaultCellStyle = DataGridViewCellStyle10
        Me.ValorAdquisició.HeaderText = "Pendent"
        Me.ValorAdquisició.Name = "ValorAdquisició"
        Me.ValorAdquisició.ReadOnly = True
        Me.ValorAdquisició.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValorAdquisició.Width = 150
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
        Me.Panel1.Size = New System.Drawing.Size(592, 30)
        Me.Panel1.TabIndex = 59
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources._09_24x24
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
        Me.Label5.Size = New System.Drawing.Size(70, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Compra"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 291)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "Pagaments"
        '
        'lblRecarrec
        '
        Me.lblRecarrec.AutoSize = True
        Me.lblRecarrec.ForeColor = System.Drawing.Color.DarkRed
        Me.lblRecarrec.Location = New System.Drawing.Point(351, 165)
        Me.lblRecarrec.Name = "lblRecarrec"
        Me.lblRecarrec.Size = New System.Drawing.Size(215, 13)
        Me.lblRecarrec.TabIndex = 103
        Me.lblRecarrec.Text = "S'aplicarà un recàrrec d'equivalència del 7%"
        '
        'txtMargeVenda
        '
        Me.txtMargeVenda.Location = New System.Drawing.Point(169, 189)
        Me.txtMargeVenda.Name = "txtMargeVenda"
        Me.txtMargeVenda.Size = New System.Drawing.Size(132, 20)
        Me.txtMargeVenda.TabIndex = 104
        Me.txtMargeVenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Coeficient (*)"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(568, 26)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "(*)Si desitja que les vendes es generin automàticament, indiqui en aquesta casell" & _
            "a un coeficient que es multiplicarà pel preu de compra, generant el preu de vend" & _
            "a de manera automàtica. Exemple:"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnRepeat, Me.lblParent})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(592, 46)
        Me.ToolStrip2.TabIndex = 107
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'lblParent
        '
        Me.lblParent.Name = "lblParent"
        Me.lblParent.Size = New System.Drawing.Size(0, 43)
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(49, 241)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(376, 45)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'frmCompres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(592, 504)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMargeVenda)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblRecarrec)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lnkDelete)
        Me.Controls.Add(Me.lnkAdd)
        Me.Controls.Add(Me.FlexGrid)
        Me.Controls.Add(Me.txtImportIVA)
        Me.Controls.Add(Me.cboIVA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboPeriode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDescripcio)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompres"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compra"
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents cboPeriode As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboIVA As System.Windows.Forms.ComboBox
    Friend WithEvents txtImportIVA As System.Windows.Forms.TextBox
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents FlexGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Descripcio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorAdquisició As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblRecarrec As System.Windows.Forms.Label
    Friend WithEvents btnRepeat As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMargeVenda As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblParent As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
