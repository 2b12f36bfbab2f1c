<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFitxer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmpresa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDadesGenerals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAvancat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRealMensual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRealTrimestral = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRealAnual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAjuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsNavegacio = New System.Windows.Forms.ToolStrip()
        Me.btnInversions = New System.Windows.Forms.ToolStripButton()
        Me.btnRecursosFinancers = New System.Windows.Forms.ToolStripButton()
        Me.btnCompres = New System.Windows.Forms.ToolStripButton()
        Me.btnVendes = New System.Windows.Forms.ToolStripButton()
        Me.btnAltresDespeses = New System.Windows.Forms.ToolStripButton()
        Me.btnRecursosHumans = New System.Windows.Forms.ToolStripButton()
        Me.btnStocks = New System.Windows.Forms.ToolStripButton()
        Me.tlsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPlaTresoreria = New System.Windows.Forms.ToolStripButton()
        Me.btnPiG = New System.Windows.Forms.ToolStripButton()
        Me.btnBalanc = New System.Windows.Forms.ToolStripButton()
        Me.btnRatis = New System.Windows.Forms.ToolStripButton()
        Me.tlsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImprimir = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblCompany = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlLlista = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFitxer, Me.mnuEmpresa, Me.mnuMode, Me.mnuAjuda})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'mnuFitxer
        '
        Me.mnuFitxer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuPrint, Me.mnuSep1, Me.mnuExit})
        Me.mnuFitxer.Text = "&Fitxer"
        Me.mnuNew.Image = My.Resources.Resources.novaempresa
        Me.mnuNew.Text = "&Nova empresa..."
        Me.mnuOpen.Image = My.Resources.Resources.openHS
        Me.mnuOpen.Text = "&Obrir empresa..."
        Me.mnuSave.Image = My.Resources.Resources.saveHS
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Text = "&Desar"
        Me.mnuPrint.Image = My.Resources.Resources.printer
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Text = "&Imprimir..."
        Me.mnuExit.Text = "&Sortir"
        '
        'mnuEmpresa
        '
        Me.mnuEmpresa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDadesGenerals})
        Me.mnuEmpresa.Text = "&Empresa"
        Me.mnuDadesGenerals.Image = My.Resources.Resources.preferences
        Me.mnuDadesGenerals.Text = "&Dades generals..."
        '
        'mnuMode
        '
        Me.mnuMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBasic, Me.mnuAvancat, Me.mnuReal})
        Me.mnuMode.Text = "&Mode"
        Me.mnuBasic.Text = "Previsió 1 any"
        Me.mnuAvancat.Text = "Previsió 6 anys"
        Me.mnuReal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRealMensual, Me.mnuRealTrimestral, Me.mnuRealAnual})
        Me.mnuReal.Text = "Real"
        Me.mnuRealMensual.Text = "Mensual"
        Me.mnuRealTrimestral.Text = "Trimestral"
        Me.mnuRealAnual.Text = "Anual"
        '
        'mnuAjuda
        '
        Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuAjuda.Text = "&Ajuda"
        Me.mnuAbout.Image = My.Resources.Resources.About
        Me.mnuAbout.Text = "&Quant a..."
        '
        'tlsNavegacio
        '
        Me.tlsNavegacio.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlsNavegacio.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tlsNavegacio.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnInversions, Me.btnRecursosFinancers, Me.btnCompres, Me.btnVendes, Me.btnAltresDespeses, Me.btnRecursosHumans, Me.btnStocks, Me.tlsSep1, Me.btnPlaTresoreria, Me.btnPiG, Me.btnBalanc, Me.btnRatis, Me.tlsSep2, Me.btnImprimir})
        Me.tlsNavegacio.Name = "tlsNavegacio"
        Me.btnInversions.Image = My.Resources.Resources._21_24x24
        Me.btnInversions.Tag = "Inversions"
        Me.btnInversions.Text = "Inversions"
        Me.btnInversions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRecursosFinancers.Image = My.Resources.Resources._03_24x24
        Me.btnRecursosFinancers.Tag = "RecursosFinancers"
        Me.btnRecursosFinancers.Text = "Recursos financers"
        Me.btnRecursosFinancers.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCompres.Image = My.Resources.Resources._09_24x24
        Me.btnCompres.Tag = "Compres"
        Me.btnCompres.Text = "Compres"
        Me.btnCompres.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnVendes.Image = My.Resources.Resources._06_24x24
        Me.btnVendes.Tag = "Vendes"
        Me.btnVendes.Text = "Vendes"
        Me.btnVendes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAltresDespeses.Image = My.Resources.Resources._08_24x24
        Me.btnAltresDespeses.Tag = "AltresDespeses"
        Me.btnAltresDespeses.Text = "Altres despeses"
        Me.btnAltresDespeses.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRecursosHumans.Image = My.Resources.Resources._36_24x24
        Me.btnRecursosHumans.Tag = "RecursosHumans"
        Me.btnRecursosHumans.Text = "Recursos humans"
        Me.btnRecursosHumans.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStocks.Image = My.Resources.Resources._02_24x24
        Me.btnStocks.Tag = "Stocks"
        Me.btnStocks.Text = "Stocks"
        Me.btnStocks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPlaTresoreria.Image = My.Resources.Resources._14_24x24
        Me.btnPlaTresoreria.Tag = "PlaTresoreria"
        Me.btnPlaTresoreria.Text = "Pla de tresoreria"
        Me.btnPlaTresoreria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPiG.Image = My.Resources.Resources._20_24x24
        Me.btnPiG.Tag = "PiG"
        Me.btnPiG.Text = "Pèrdues i guanys"
        Me.btnPiG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBalanc.Image = My.Resources.Resources._57_24x24
        Me.btnBalanc.Tag = "Balanc"
        Me.btnBalanc.Text = "Balanç de situació"
        Me.btnBalanc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRatis.Image = My.Resources.Resources._58_24x24
        Me.btnRatis.Tag = "Ratis"
        Me.btnRatis.Text = "Ràtios"
        Me.btnRatis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnImprimir.Image = My.Resources.Resources.printer_24
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCompany})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.lblCompany.Text = "No hi ha cap empresa carregada."
        '
        'pnlLlista
        '
        Me.pnlLlista.BackColor = System.Drawing.Color.White
        Me.pnlLlista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLlista.Name = "pnlLlista"
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLlista)
        Me.Controls.Add(Me.tlsNavegacio)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EINA"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFitxer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmpresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDadesGenerals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvancat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRealMensual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRealTrimestral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRealAnual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAjuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsNavegacio As System.Windows.Forms.ToolStrip
    Friend WithEvents btnInversions As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRecursosFinancers As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCompres As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnVendes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAltresDespeses As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRecursosHumans As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnStocks As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPlaTresoreria As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPiG As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBalanc As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRatis As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblCompany As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnlLlista As System.Windows.Forms.Panel
End Class
