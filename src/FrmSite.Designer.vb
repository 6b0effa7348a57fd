<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSite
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSite))
        Me.ChkEmpresas = New System.Windows.Forms.CheckBox()
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.ChkMoradores = New System.Windows.Forms.CheckBox()
        Me.ChkBoletos = New System.Windows.Forms.CheckBox()
        Me.ChkAcordos = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ChkMoradorInc = New System.Windows.Forms.CheckBox()
        Me.ChkMoradoresUp = New System.Windows.Forms.CheckBox()
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.ChkEmpresasUP = New System.Windows.Forms.CheckBox()
        Me.ChkBoletosUP = New System.Windows.Forms.CheckBox()
        Me.ChkBoletosInc = New System.Windows.Forms.CheckBox()
        Me.DataBoleto = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkIndices = New System.Windows.Forms.CheckBox()
        Me.ChkÍndicesUP = New System.Windows.Forms.CheckBox()
        Me.CheckGerarSenha = New System.Windows.Forms.CheckBox()
        Me.CheckEnviarSenhas = New System.Windows.Forms.CheckBox()
        Me.ChkAcordosInc = New System.Windows.Forms.CheckBox()
        Me.ChkAcordosUp = New System.Windows.Forms.CheckBox()
        Me.TxtDoctoAc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Bloco = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Apto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAptoAC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtBlocoAc = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUnidade = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtBloco = New System.Windows.Forms.TextBox()
        Me.CheckEnviarSenhasMorador = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ChkEmpresas
        '
        Me.ChkEmpresas.AutoSize = True
        Me.ChkEmpresas.Location = New System.Drawing.Point(12, 50)
        Me.ChkEmpresas.Name = "ChkEmpresas"
        Me.ChkEmpresas.Size = New System.Drawing.Size(83, 17)
        Me.ChkEmpresas.TabIndex = 0
        Me.ChkEmpresas.Text = "Condomínio"
        Me.ChkEmpresas.UseVisualStyleBackColor = True
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Image = CType(resources.GetObject("BtnEnviar.Image"), System.Drawing.Image)
        Me.BtnEnviar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnEnviar.Location = New System.Drawing.Point(12, 266)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New System.Drawing.Size(75, 53)
        Me.BtnEnviar.TabIndex = 1
        Me.BtnEnviar.Text = "&Enviar"
        Me.BtnEnviar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnEnviar.UseVisualStyleBackColor = True
        '
        'ChkMoradores
        '
        Me.ChkMoradores.AutoSize = True
        Me.ChkMoradores.Location = New System.Drawing.Point(12, 73)
        Me.ChkMoradores.Name = "ChkMoradores"
        Me.ChkMoradores.Size = New System.Drawing.Size(76, 17)
        Me.ChkMoradores.TabIndex = 2
        Me.ChkMoradores.Text = "Moradores"
        Me.ChkMoradores.UseVisualStyleBackColor = True
        '
        'ChkBoletos
        '
        Me.ChkBoletos.AutoSize = True
        Me.ChkBoletos.Location = New System.Drawing.Point(12, 96)
        Me.ChkBoletos.Name = "ChkBoletos"
        Me.ChkBoletos.Size = New System.Drawing.Size(61, 17)
        Me.ChkBoletos.TabIndex = 3
        Me.ChkBoletos.Text = "Boletos"
        Me.ChkBoletos.UseVisualStyleBackColor = True
        '
        'ChkAcordos
        '
        Me.ChkAcordos.AutoSize = True
        Me.ChkAcordos.Location = New System.Drawing.Point(12, 119)
        Me.ChkAcordos.Name = "ChkAcordos"
        Me.ChkAcordos.Size = New System.Drawing.Size(65, 17)
        Me.ChkAcordos.TabIndex = 4
        Me.ChkAcordos.Text = "Acordos"
        Me.ChkAcordos.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(445, 266)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 53)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "&Sair"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 325)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(508, 23)
        Me.ProgressBar1.TabIndex = 6
        '
        'ChkMoradorInc
        '
        Me.ChkMoradorInc.AutoSize = True
        Me.ChkMoradorInc.Location = New System.Drawing.Point(110, 73)
        Me.ChkMoradorInc.Name = "ChkMoradorInc"
        Me.ChkMoradorInc.Size = New System.Drawing.Size(54, 17)
        Me.ChkMoradorInc.TabIndex = 7
        Me.ChkMoradorInc.Text = "Incluir"
        Me.ChkMoradorInc.UseVisualStyleBackColor = True
        '
        'ChkMoradoresUp
        '
        Me.ChkMoradoresUp.AutoSize = True
        Me.ChkMoradoresUp.Checked = True
        Me.ChkMoradoresUp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMoradoresUp.Location = New System.Drawing.Point(181, 73)
        Me.ChkMoradoresUp.Name = "ChkMoradoresUp"
        Me.ChkMoradoresUp.Size = New System.Drawing.Size(66, 17)
        Me.ChkMoradoresUp.TabIndex = 8
        Me.ChkMoradoresUp.Text = "Atualizar"
        Me.ChkMoradoresUp.UseVisualStyleBackColor = True
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(12, 23)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(496, 21)
        Me.ComboCondominios.Sorted = True
        Me.ComboCondominios.TabIndex = 9
        '
        'ChkEmpresasUP
        '
        Me.ChkEmpresasUP.AutoSize = True
        Me.ChkEmpresasUP.Checked = True
        Me.ChkEmpresasUP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkEmpresasUP.Location = New System.Drawing.Point(181, 50)
        Me.ChkEmpresasUP.Name = "ChkEmpresasUP"
        Me.ChkEmpresasUP.Size = New System.Drawing.Size(66, 17)
        Me.ChkEmpresasUP.TabIndex = 10
        Me.ChkEmpresasUP.Text = "Atualizar"
        Me.ChkEmpresasUP.UseVisualStyleBackColor = True
        '
        'ChkBoletosUP
        '
        Me.ChkBoletosUP.AutoSize = True
        Me.ChkBoletosUP.Checked = True
        Me.ChkBoletosUP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBoletosUP.Location = New System.Drawing.Point(181, 96)
        Me.ChkBoletosUP.Name = "ChkBoletosUP"
        Me.ChkBoletosUP.Size = New System.Drawing.Size(66, 17)
        Me.ChkBoletosUP.TabIndex = 11
        Me.ChkBoletosUP.Text = "Atualizar"
        Me.ChkBoletosUP.UseVisualStyleBackColor = True
        '
        'ChkBoletosInc
        '
        Me.ChkBoletosInc.AutoSize = True
        Me.ChkBoletosInc.Location = New System.Drawing.Point(110, 96)
        Me.ChkBoletosInc.Name = "ChkBoletosInc"
        Me.ChkBoletosInc.Size = New System.Drawing.Size(54, 17)
        Me.ChkBoletosInc.TabIndex = 12
        Me.ChkBoletosInc.Text = "Incluir"
        Me.ChkBoletosInc.UseVisualStyleBackColor = True
        '
        'DataBoleto
        '
        Me.DataBoleto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DataBoleto.Location = New System.Drawing.Point(260, 95)
        Me.DataBoleto.Name = "DataBoleto"
        Me.DataBoleto.Size = New System.Drawing.Size(104, 20)
        Me.DataBoleto.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Condomínio"
        '
        'ChkIndices
        '
        Me.ChkIndices.AutoSize = True
        Me.ChkIndices.Location = New System.Drawing.Point(12, 169)
        Me.ChkIndices.Name = "ChkIndices"
        Me.ChkIndices.Size = New System.Drawing.Size(60, 17)
        Me.ChkIndices.TabIndex = 15
        Me.ChkIndices.Text = "Índices"
        Me.ChkIndices.UseVisualStyleBackColor = True
        '
        'ChkÍndicesUP
        '
        Me.ChkÍndicesUP.AutoSize = True
        Me.ChkÍndicesUP.Checked = True
        Me.ChkÍndicesUP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkÍndicesUP.Location = New System.Drawing.Point(181, 169)
        Me.ChkÍndicesUP.Name = "ChkÍndicesUP"
        Me.ChkÍndicesUP.Size = New System.Drawing.Size(66, 17)
        Me.ChkÍndicesUP.TabIndex = 16
        Me.ChkÍndicesUP.Text = "Atualizar"
        Me.ChkÍndicesUP.UseVisualStyleBackColor = True
        '
        'CheckGerarSenha
        '
        Me.CheckGerarSenha.AutoSize = True
        Me.CheckGerarSenha.Enabled = False
        Me.CheckGerarSenha.Location = New System.Drawing.Point(12, 192)
        Me.CheckGerarSenha.Name = "CheckGerarSenha"
        Me.CheckGerarSenha.Size = New System.Drawing.Size(91, 17)
        Me.CheckGerarSenha.TabIndex = 17
        Me.CheckGerarSenha.Text = "Gerar Senhas"
        Me.CheckGerarSenha.UseVisualStyleBackColor = True
        '
        'CheckEnviarSenhas
        '
        Me.CheckEnviarSenhas.AutoSize = True
        Me.CheckEnviarSenhas.Location = New System.Drawing.Point(12, 215)
        Me.CheckEnviarSenhas.Name = "CheckEnviarSenhas"
        Me.CheckEnviarSenhas.Size = New System.Drawing.Size(122, 17)
        Me.CheckEnviarSenhas.TabIndex = 18
        Me.CheckEnviarSenhas.Text = "Enviar Senhas - Site"
        Me.CheckEnviarSenhas.UseVisualStyleBackColor = True
        '
        'ChkAcordosInc
        '
        Me.ChkAcordosInc.AutoSize = True
        Me.ChkAcordosInc.Location = New System.Drawing.Point(110, 119)
        Me.ChkAcordosInc.Name = "ChkAcordosInc"
        Me.ChkAcordosInc.Size = New System.Drawing.Size(54, 17)
        Me.ChkAcordosInc.TabIndex = 20
        Me.ChkAcordosInc.Text = "Incluir"
        Me.ChkAcordosInc.UseVisualStyleBackColor = True
        '
        'ChkAcordosUp
        '
        Me.ChkAcordosUp.AutoSize = True
        Me.ChkAcordosUp.Checked = True
        Me.ChkAcordosUp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAcordosUp.Location = New System.Drawing.Point(181, 119)
        Me.ChkAcordosUp.Name = "ChkAcordosUp"
        Me.ChkAcordosUp.Size = New System.Drawing.Size(66, 17)
        Me.ChkAcordosUp.TabIndex = 19
        Me.ChkAcordosUp.Text = "Atualizar"
        Me.ChkAcordosUp.UseVisualStyleBackColor = True
        '
        'TxtDoctoAc
        '
        Me.TxtDoctoAc.Location = New System.Drawing.Point(453, 115)
        Me.TxtDoctoAc.Name = "TxtDoctoAc"
        Me.TxtDoctoAc.Size = New System.Drawing.Size(55, 20)
        Me.TxtDoctoAc.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(411, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Docto"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(178, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Bloco"
        '
        'Bloco
        '
        Me.Bloco.Location = New System.Drawing.Point(215, 212)
        Me.Bloco.Name = "Bloco"
        Me.Bloco.Size = New System.Drawing.Size(32, 20)
        Me.Bloco.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(259, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Apto"
        '
        'Apto
        '
        Me.Apto.Location = New System.Drawing.Point(294, 213)
        Me.Apto.Name = "Apto"
        Me.Apto.Size = New System.Drawing.Size(45, 20)
        Me.Apto.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(335, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Apto"
        '
        'TxtAptoAC
        '
        Me.TxtAptoAC.Location = New System.Drawing.Point(370, 116)
        Me.TxtAptoAC.Name = "TxtAptoAC"
        Me.TxtAptoAC.Size = New System.Drawing.Size(35, 20)
        Me.TxtAptoAC.TabIndex = 29
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(257, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Bloco"
        '
        'TxtBlocoAc
        '
        Me.TxtBlocoAc.Location = New System.Drawing.Point(297, 116)
        Me.TxtBlocoAc.Name = "TxtBlocoAc"
        Me.TxtBlocoAc.Size = New System.Drawing.Size(32, 20)
        Me.TxtBlocoAc.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(259, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Apto"
        '
        'TxtUnidade
        '
        Me.TxtUnidade.Location = New System.Drawing.Point(294, 239)
        Me.TxtUnidade.Name = "TxtUnidade"
        Me.TxtUnidade.Size = New System.Drawing.Size(45, 20)
        Me.TxtUnidade.TabIndex = 34
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(178, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Bloco"
        '
        'TxtBloco
        '
        Me.TxtBloco.Location = New System.Drawing.Point(215, 238)
        Me.TxtBloco.Name = "TxtBloco"
        Me.TxtBloco.Size = New System.Drawing.Size(32, 20)
        Me.TxtBloco.TabIndex = 32
        '
        'CheckEnviarSenhasMorador
        '
        Me.CheckEnviarSenhasMorador.AutoSize = True
        Me.CheckEnviarSenhasMorador.Location = New System.Drawing.Point(12, 241)
        Me.CheckEnviarSenhasMorador.Name = "CheckEnviarSenhasMorador"
        Me.CheckEnviarSenhasMorador.Size = New System.Drawing.Size(143, 17)
        Me.CheckEnviarSenhasMorador.TabIndex = 31
        Me.CheckEnviarSenhasMorador.Text = "Enviar Senhas - Morador"
        Me.CheckEnviarSenhasMorador.UseVisualStyleBackColor = True
        '
        'FrmSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtUnidade)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtBloco)
        Me.Controls.Add(Me.CheckEnviarSenhasMorador)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtAptoAC)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtBlocoAc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Apto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Bloco)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDoctoAc)
        Me.Controls.Add(Me.ChkAcordosInc)
        Me.Controls.Add(Me.ChkAcordosUp)
        Me.Controls.Add(Me.CheckEnviarSenhas)
        Me.Controls.Add(Me.CheckGerarSenha)
        Me.Controls.Add(Me.ChkÍndicesUP)
        Me.Controls.Add(Me.ChkIndices)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataBoleto)
        Me.Controls.Add(Me.ChkBoletosInc)
        Me.Controls.Add(Me.ChkBoletosUP)
        Me.Controls.Add(Me.ChkEmpresasUP)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Controls.Add(Me.ChkMoradoresUp)
        Me.Controls.Add(Me.ChkMoradorInc)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ChkAcordos)
        Me.Controls.Add(Me.ChkBoletos)
        Me.Controls.Add(Me.ChkMoradores)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Controls.Add(Me.ChkEmpresas)
        Me.Name = "FrmSite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enviar Informações para o Site"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkEmpresas As System.Windows.Forms.CheckBox
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents ChkMoradores As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoletos As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAcordos As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ChkMoradorInc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMoradoresUp As System.Windows.Forms.CheckBox
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents ChkEmpresasUP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoletosUP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoletosInc As System.Windows.Forms.CheckBox
    Friend WithEvents DataBoleto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkIndices As System.Windows.Forms.CheckBox
    Friend WithEvents ChkÍndicesUP As System.Windows.Forms.CheckBox
    Friend WithEvents CheckGerarSenha As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEnviarSenhas As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAcordosInc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAcordosUp As System.Windows.Forms.CheckBox
    Friend WithEvents TxtDoctoAc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Bloco As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Apto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAptoAC As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtBlocoAc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUnidade As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtBloco As System.Windows.Forms.TextBox
    Friend WithEvents CheckEnviarSenhasMorador As System.Windows.Forms.CheckBox
End Class
