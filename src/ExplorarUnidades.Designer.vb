<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExplorarUnidades
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ComboFiltro = New System.Windows.Forms.ComboBox()
        Me.chkSelecionarTudo = New System.Windows.Forms.CheckBox()
        Me.ComboCorreio = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TxtMensagem = New System.Windows.Forms.TextBox()
        Me.CheckComunicado = New System.Windows.Forms.CheckBox()
        Me.CheckAta = New System.Windows.Forms.CheckBox()
        Me.CheckEdital = New System.Windows.Forms.CheckBox()
        Me.CheckBalancete = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtAssunto = New System.Windows.Forms.TextBox()
        Me.txtComunicado = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtAta = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.txtEdital = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtbalancete = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.txtlogenvio = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(8, 55)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(929, 390)
        Me.DataGridView1.TabIndex = 0
        '
        'ComboCondominios
        '
        Me.ComboCondominios.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(8, 18)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(487, 21)
        Me.ComboCondominios.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(604, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Filtrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(878, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Imprimir"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1159, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "&Sair"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboFiltro
        '
        Me.ComboFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFiltro.FormattingEnabled = True
        Me.ComboFiltro.Location = New System.Drawing.Point(685, 18)
        Me.ComboFiltro.Name = "ComboFiltro"
        Me.ComboFiltro.Size = New System.Drawing.Size(187, 21)
        Me.ComboFiltro.TabIndex = 5
        '
        'chkSelecionarTudo
        '
        Me.chkSelecionarTudo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelecionarTudo.AutoSize = True
        Me.chkSelecionarTudo.Location = New System.Drawing.Point(8, 451)
        Me.chkSelecionarTudo.Name = "chkSelecionarTudo"
        Me.chkSelecionarTudo.Size = New System.Drawing.Size(109, 17)
        Me.chkSelecionarTudo.TabIndex = 6
        Me.chkSelecionarTudo.Text = "Selecionar Todos"
        Me.chkSelecionarTudo.UseVisualStyleBackColor = True
        '
        'ComboCorreio
        '
        Me.ComboCorreio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCorreio.FormattingEnabled = True
        Me.ComboCorreio.Location = New System.Drawing.Point(501, 20)
        Me.ComboCorreio.Name = "ComboCorreio"
        Me.ComboCorreio.Size = New System.Drawing.Size(97, 21)
        Me.ComboCorreio.TabIndex = 7
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(946, 205)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Enviar e-mail"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(943, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Mensagem:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(943, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Assunto:"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(1167, 205)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Limpar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Location = New System.Drawing.Point(1086, 205)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "Salvar Texto"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TxtMensagem
        '
        Me.TxtMensagem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMensagem.Location = New System.Drawing.Point(946, 94)
        Me.TxtMensagem.Multiline = True
        Me.TxtMensagem.Name = "TxtMensagem"
        Me.TxtMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtMensagem.Size = New System.Drawing.Size(296, 105)
        Me.TxtMensagem.TabIndex = 15
        '
        'CheckComunicado
        '
        Me.CheckComunicado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckComunicado.AutoSize = True
        Me.CheckComunicado.Location = New System.Drawing.Point(947, 234)
        Me.CheckComunicado.Name = "CheckComunicado"
        Me.CheckComunicado.Size = New System.Drawing.Size(85, 17)
        Me.CheckComunicado.TabIndex = 16
        Me.CheckComunicado.Text = "Comunicado"
        Me.CheckComunicado.UseVisualStyleBackColor = True
        '
        'CheckAta
        '
        Me.CheckAta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckAta.AutoSize = True
        Me.CheckAta.Location = New System.Drawing.Point(946, 284)
        Me.CheckAta.Name = "CheckAta"
        Me.CheckAta.Size = New System.Drawing.Size(45, 17)
        Me.CheckAta.TabIndex = 17
        Me.CheckAta.Text = "Ata "
        Me.CheckAta.UseVisualStyleBackColor = True
        '
        'CheckEdital
        '
        Me.CheckEdital.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckEdital.AutoSize = True
        Me.CheckEdital.Location = New System.Drawing.Point(947, 333)
        Me.CheckEdital.Name = "CheckEdital"
        Me.CheckEdital.Size = New System.Drawing.Size(52, 17)
        Me.CheckEdital.TabIndex = 18
        Me.CheckEdital.Text = "Edital"
        Me.CheckEdital.UseVisualStyleBackColor = True
        '
        'CheckBalancete
        '
        Me.CheckBalancete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBalancete.AutoSize = True
        Me.CheckBalancete.Location = New System.Drawing.Point(946, 382)
        Me.CheckBalancete.Name = "CheckBalancete"
        Me.CheckBalancete.Size = New System.Drawing.Size(74, 17)
        Me.CheckBalancete.TabIndex = 19
        Me.CheckBalancete.Text = "Balancete"
        Me.CheckBalancete.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Image = My.Resources.Resources.luupa
        Me.Button7.Location = New System.Drawing.Point(1194, 254)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(40, 23)
        Me.Button7.TabIndex = 20
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtAssunto
        '
        Me.txtAssunto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssunto.Location = New System.Drawing.Point(946, 55)
        Me.txtAssunto.Name = "txtAssunto"
        Me.txtAssunto.Size = New System.Drawing.Size(296, 20)
        Me.txtAssunto.TabIndex = 11
        '
        'txtComunicado
        '
        Me.txtComunicado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComunicado.Location = New System.Drawing.Point(947, 257)
        Me.txtComunicado.Name = "txtComunicado"
        Me.txtComunicado.Size = New System.Drawing.Size(241, 20)
        Me.txtComunicado.TabIndex = 21
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtAta
        '
        Me.txtAta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAta.Location = New System.Drawing.Point(946, 307)
        Me.txtAta.Name = "txtAta"
        Me.txtAta.Size = New System.Drawing.Size(241, 20)
        Me.txtAta.TabIndex = 23
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Image = My.Resources.Resources.luupa
        Me.Button8.Location = New System.Drawing.Point(1193, 304)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(40, 23)
        Me.Button8.TabIndex = 22
        Me.Button8.UseVisualStyleBackColor = True
        '
        'txtEdital
        '
        Me.txtEdital.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEdital.Location = New System.Drawing.Point(947, 356)
        Me.txtEdital.Name = "txtEdital"
        Me.txtEdital.Size = New System.Drawing.Size(241, 20)
        Me.txtEdital.TabIndex = 25
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.Image = My.Resources.Resources.luupa
        Me.Button9.Location = New System.Drawing.Point(1193, 356)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(40, 23)
        Me.Button9.TabIndex = 24
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtbalancete
        '
        Me.txtbalancete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbalancete.Location = New System.Drawing.Point(947, 402)
        Me.txtbalancete.Name = "txtbalancete"
        Me.txtbalancete.Size = New System.Drawing.Size(241, 20)
        Me.txtbalancete.TabIndex = 27
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Image = My.Resources.Resources.luupa
        Me.Button10.Location = New System.Drawing.Point(1194, 399)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(40, 23)
        Me.Button10.TabIndex = 26
        Me.Button10.UseVisualStyleBackColor = True
        '
        'txtlogenvio
        '
        Me.txtlogenvio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtlogenvio.Location = New System.Drawing.Point(777, 449)
        Me.txtlogenvio.Name = "txtlogenvio"
        Me.txtlogenvio.Size = New System.Drawing.Size(160, 20)
        Me.txtlogenvio.TabIndex = 28
        '
        'ExplorarUnidades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1246, 476)
        Me.Controls.Add(Me.txtlogenvio)
        Me.Controls.Add(Me.txtbalancete)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.txtEdital)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.txtAta)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.txtComunicado)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.CheckBalancete)
        Me.Controls.Add(Me.CheckEdital)
        Me.Controls.Add(Me.CheckAta)
        Me.Controls.Add(Me.CheckComunicado)
        Me.Controls.Add(Me.TxtMensagem)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAssunto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ComboCorreio)
        Me.Controls.Add(Me.chkSelecionarTudo)
        Me.Controls.Add(Me.ComboFiltro)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "ExplorarUnidades"
        Me.Text = "Explorar Unidades"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents chkSelecionarTudo As System.Windows.Forms.CheckBox
    Friend WithEvents ComboCorreio As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TxtMensagem As System.Windows.Forms.TextBox
    Friend WithEvents CheckComunicado As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAta As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEdital As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBalancete As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtAssunto As System.Windows.Forms.TextBox
    Friend WithEvents txtComunicado As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtAta As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents txtEdital As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtbalancete As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents txtlogenvio As System.Windows.Forms.TextBox
End Class
