<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAltresDespeses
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAltresDespeses))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnNew = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescripcio = New System.Windows.Forms.TextBox()
        Me.lblIVA = New System.Windows.Forms.Label()
        Me.cboIVA = New System.Windows.Forms.ComboBox()
        Me.FlexGrid = New System.Windows.Forms.DataGridView()
        Me.Descripcio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorAdquisició = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboTipus = New System.Windows.Forms.ComboBox()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkAdd = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 30)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(592, 46)
        Me.ToolStrip2.TabIndex = 60
        Me.ToolStrip2.Text = "ToolStrip2"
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Descripció de la despesa"
        '
        'txtDescripcio
        '
        Me.txtDescripcio.Location = New System.Drawing.Point(169, 91)
        Me.txtDescripcio.Multiline = True
        Me.txtDescripcio.Name = "txtDescripcio"
        Me.txtDescripcio.Size = New System.Drawing.Size(411, 39)
        Me.txtDescripcio.TabIndex = 0
        '
        'lblIVA
        '
        Me.lblIVA.AutoSize = True
        Me.lblIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIVA.Location = New System.Drawing.Point(459, 139)
        Me.lblIVA.Name = "lblIVA"
        Me.lblIVA.Size = New System.Drawing.Size(35, 13)
        Me.lblIVA.TabIndex = 69
        Me.lblIVA.Text = "% IVA"
        '
        'cboIVA
        '
        Me.cboIVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIVA.Enabled = False
        Me.cboIVA.FormattingEnabled = True
        Me.cboIVA.Location = New System.Drawing.Point(509, 136)
        Me.cboIVA.Name = "cboIVA"
        Me.cboIVA.Size = New System.Drawing.Size(71, 21)
        Me.cboIVA.TabIndex = 4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FlexGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.FlexGrid.GridColor = System.Drawing.Color.White
        Me.FlexGrid.Location = New System.Drawing.Point(15, 189)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.RowHeadersVisible = False
        Me.FlexGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FlexGrid.Size = New System.Drawing.Size(568, 239)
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Tipus.DefaultCellStyle = DataGridViewCellStyle6
        Me.Tipus.HeaderText = "Import"
        Me.Tipus.Name = "Tipus"
        Me.Tipus.ReadOnly = True
        Me.Tipus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Tipus.Width = 150
        '
        'ValorAdquisició
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ValorAdquisició.DefaultCellStyle = DataGridViewCellStyle7
        Me.ValorAdquisició.HeaderText = "Import + IVA"
        Me.ValorAdquisició.Name = "ValorAdquisició"
        Me.ValorAdquisició.ReadOnly = True
        Me.ValorAdquisició.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValorAdquisició.Width = 150
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(-173, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "Cobraments"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "Tipus de la despesa"
        '
        'cboTipus
        '
        Me.cboTipus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipus.FormattingEnabled = True
        Me.cboTipus.Location = New System.Drawing.Point(169, 136)
        Me.cboTipus.Name = "cboTipus"
        Me.cboTipus.Size = New System.Drawing.Size(262, 21)
        Me.cboTipus.TabIndex = 104
        '
        'lnkDelete
        '
        Me.lnkDelete.Image = My.Resources.Resources.DeleteHS1
        Me.lnkDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkDelete.Location = New System.Drawing.Point(476, 170)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(107, 16)
        Me.lnkDelete.TabIndex = 83
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Esborrar despesa"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkAdd
        '
        Me.lnkAdd.Image = My.Resources.Resources.NewDocumentHS1
        Me.lnkAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkAdd.Location = New System.Drawing.Point(375, 170)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(95, 16)
        Me.lnkAdd.TabIndex = 82
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Afegir despesa"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.PictureBox1.Image = My.Resources.Resources._08_24x24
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
        Me.Label5.Size = New System.Drawing.Size(76, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Despesa"
        '
        'frmAltresDespeses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(592, 440)
        Me.Controls.Add(Me.cboTipus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lnkDelete)
        Me.Controls.Add(Me.lnkAdd)
        Me.Controls.Add(Me.FlexGrid)
        Me.Controls.Add(Me.cboIVA)
        Me.Controls.Add(Me.lblIVA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDescripcio)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAltresDespeses"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Despesa"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcio As System.Windows.Forms.TextBox
    Friend WithEvents lblIVA As System.Windows.Forms.Label
    Friend WithEvents cboIVA As System.Windows.Forms.ComboBox
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents FlexGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTipus As System.Windows.Forms.ComboBox
    Friend WithEvents Descripcio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorAdquisició As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
