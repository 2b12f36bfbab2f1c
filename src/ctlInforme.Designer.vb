<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlInforme
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblTitol = New System.Windows.Forms.ToolStripLabel()
        Me.btnTextAlternatiu = New System.Windows.Forms.ToolStripButton()
        Me.FlexGrid = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTitol, Me.btnTextAlternatiu})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.lblTitol.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnTextAlternatiu.CheckOnClick = True
        Me.btnTextAlternatiu.Image = My.Resources.Resources.font
        Me.btnTextAlternatiu.Text = "Text alternatiu"
        '
        'FlexGrid
        '
        Me.FlexGrid.AllowUserToAddRows = False
        Me.FlexGrid.AllowUserToDeleteRows = False
        Me.FlexGrid.BackgroundColor = System.Drawing.Color.White
        Me.FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGrid.MultiSelect = False
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.RowHeadersVisible = False
        Me.FlexGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ctlInforme
        '
        Me.Controls.Add(Me.FlexGrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ctlInforme"
        Me.Size = New System.Drawing.Size(900, 500)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblTitol As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnTextAlternatiu As System.Windows.Forms.ToolStripButton
    Friend WithEvents FlexGrid As System.Windows.Forms.DataGridView
End Class
