<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Administradora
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Administradora))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CadastroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CondomíniosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcordosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarBoletosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncluirBoletoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaixarBoletoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinanceiroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarFinanceiroSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarBalancete = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PosiçãoFinanceiraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoletosPagosNoPeríodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvelopeReclamaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalancetesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FerramentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorrigirHistóricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarSenhasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.RetornoDeRemessaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastroToolStripMenuItem, Me.MovimentoToolStripMenuItem, Me.RelatóriosToolStripMenuItem, Me.FerramentasToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1082, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'CadastroToolStripMenuItem
        '
        Me.CadastroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CondomíniosToolStripMenuItem, Me.UnidadesToolStripMenuItem, Me.ToolStripMenuItem1, Me.SairToolStripMenuItem})
        Me.CadastroToolStripMenuItem.Name = "CadastroToolStripMenuItem"
        Me.CadastroToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.CadastroToolStripMenuItem.Text = "Cadastro"
        '
        'CondomíniosToolStripMenuItem
        '
        Me.CondomíniosToolStripMenuItem.Name = "CondomíniosToolStripMenuItem"
        Me.CondomíniosToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CondomíniosToolStripMenuItem.Text = "Condomínios"
        '
        'UnidadesToolStripMenuItem
        '
        Me.UnidadesToolStripMenuItem.Name = "UnidadesToolStripMenuItem"
        Me.UnidadesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UnidadesToolStripMenuItem.Text = "Unidades"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem1.Text = "Contas"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'MovimentoToolStripMenuItem
        '
        Me.MovimentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcordosToolStripMenuItem, Me.GerarBoletosToolStripMenuItem, Me.IncluirBoletoToolStripMenuItem, Me.BaixarBoletoToolStripMenuItem, Me.FinanceiroToolStripMenuItem, Me.EnviarFinanceiroSite, Me.GerarBalancete, Me.RetornoDeRemessaToolStripMenuItem})
        Me.MovimentoToolStripMenuItem.Name = "MovimentoToolStripMenuItem"
        Me.MovimentoToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.MovimentoToolStripMenuItem.Text = "Movimento"
        '
        'AcordosToolStripMenuItem
        '
        Me.AcordosToolStripMenuItem.Name = "AcordosToolStripMenuItem"
        Me.AcordosToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.AcordosToolStripMenuItem.Text = "Acordos"
        '
        'GerarBoletosToolStripMenuItem
        '
        Me.GerarBoletosToolStripMenuItem.Name = "GerarBoletosToolStripMenuItem"
        Me.GerarBoletosToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.GerarBoletosToolStripMenuItem.Text = "Gerar Boletos"
        '
        'IncluirBoletoToolStripMenuItem
        '
        Me.IncluirBoletoToolStripMenuItem.Name = "IncluirBoletoToolStripMenuItem"
        Me.IncluirBoletoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.IncluirBoletoToolStripMenuItem.Text = "Incluir Boleto"
        '
        'BaixarBoletoToolStripMenuItem
        '
        Me.BaixarBoletoToolStripMenuItem.Name = "BaixarBoletoToolStripMenuItem"
        Me.BaixarBoletoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.BaixarBoletoToolStripMenuItem.Text = "Baixar Boleto"
        '
        'FinanceiroToolStripMenuItem
        '
        Me.FinanceiroToolStripMenuItem.Name = "FinanceiroToolStripMenuItem"
        Me.FinanceiroToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.FinanceiroToolStripMenuItem.Text = "Financeiro"
        '
        'EnviarFinanceiroSite
        '
        Me.EnviarFinanceiroSite.Name = "EnviarFinanceiroSite"
        Me.EnviarFinanceiroSite.Size = New System.Drawing.Size(205, 22)
        Me.EnviarFinanceiroSite.Text = "Enviar Informações (Site)"
        '
        'GerarBalancete
        '
        Me.GerarBalancete.Name = "GerarBalancete"
        Me.GerarBalancete.Size = New System.Drawing.Size(205, 22)
        Me.GerarBalancete.Text = "Gerar Balancete"
        '
        'RelatóriosToolStripMenuItem
        '
        Me.RelatóriosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PosiçãoFinanceiraToolStripMenuItem, Me.BoletosPagosNoPeríodoToolStripMenuItem, Me.EnvelopeReclamaçãoToolStripMenuItem, Me.BalancetesToolStripMenuItem})
        Me.RelatóriosToolStripMenuItem.Name = "RelatóriosToolStripMenuItem"
        Me.RelatóriosToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.RelatóriosToolStripMenuItem.Text = "Relatórios"
        '
        'PosiçãoFinanceiraToolStripMenuItem
        '
        Me.PosiçãoFinanceiraToolStripMenuItem.Name = "PosiçãoFinanceiraToolStripMenuItem"
        Me.PosiçãoFinanceiraToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.PosiçãoFinanceiraToolStripMenuItem.Text = "Posição Financeira"
        '
        'BoletosPagosNoPeríodoToolStripMenuItem
        '
        Me.BoletosPagosNoPeríodoToolStripMenuItem.Name = "BoletosPagosNoPeríodoToolStripMenuItem"
        Me.BoletosPagosNoPeríodoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.BoletosPagosNoPeríodoToolStripMenuItem.Text = "Boletos Pagos no Período"
        '
        'EnvelopeReclamaçãoToolStripMenuItem
        '
        Me.EnvelopeReclamaçãoToolStripMenuItem.Name = "EnvelopeReclamaçãoToolStripMenuItem"
        Me.EnvelopeReclamaçãoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.EnvelopeReclamaçãoToolStripMenuItem.Text = "Envelope Reclamação"
        '
        'BalancetesToolStripMenuItem
        '
        Me.BalancetesToolStripMenuItem.Name = "BalancetesToolStripMenuItem"
        Me.BalancetesToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.BalancetesToolStripMenuItem.Text = "Balancetes"
        '
        'FerramentasToolStripMenuItem
        '
        Me.FerramentasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogToolStripMenuItem, Me.CorrigirHistóricoToolStripMenuItem, Me.GerarSenhasToolStripMenuItem})
        Me.FerramentasToolStripMenuItem.Name = "FerramentasToolStripMenuItem"
        Me.FerramentasToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.FerramentasToolStripMenuItem.Text = "Ferramentas"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.LogToolStripMenuItem.Text = "Log"
        '
        'CorrigirHistóricoToolStripMenuItem
        '
        Me.CorrigirHistóricoToolStripMenuItem.Name = "CorrigirHistóricoToolStripMenuItem"
        Me.CorrigirHistóricoToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CorrigirHistóricoToolStripMenuItem.Text = "Corrigir Histórico"
        '
        'GerarSenhasToolStripMenuItem
        '
        Me.GerarSenhasToolStripMenuItem.Name = "GerarSenhasToolStripMenuItem"
        Me.GerarSenhasToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.GerarSenhasToolStripMenuItem.Text = "Gerar Senhas"
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(38, 20)
        Me.SairToolStripMenuItem1.Text = "Sair"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 415)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1082, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'RetornoDeRemessaToolStripMenuItem
        '
        Me.RetornoDeRemessaToolStripMenuItem.Name = "RetornoDeRemessaToolStripMenuItem"
        Me.RetornoDeRemessaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RetornoDeRemessaToolStripMenuItem.Text = "Retorno de Remessa"
        '
        'Administradora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1082, 437)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Administradora"
        Me.Text = "Administradora"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CadastroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CondomíniosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnidadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcordosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GerarBoletosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncluirBoletoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaixarBoletoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinanceiroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatóriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PosiçãoFinanceiraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BoletosPagosNoPeríodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvelopeReclamaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalancetesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FerramentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorrigirHistóricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnviarFinanceiroSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GerarBalancete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GerarSenhasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetornoDeRemessaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
