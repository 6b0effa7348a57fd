<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Condominios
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtBairro = New System.Windows.Forms.TextBox()
        Me.TxtCidade = New System.Windows.Forms.TextBox()
        Me.TxtEndereco = New System.Windows.Forms.TextBox()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.TxtCódigo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUf = New System.Windows.Forms.TextBox()
        Me.TxtCep = New System.Windows.Forms.TextBox()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtFone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtSindico = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtSindicoFone = New System.Windows.Forms.TextBox()
        Me.TxtZeladorFone = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtZelador = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtSindicoCelular = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtZeladorCelular = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBanco = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtObs = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtBancoDados = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtUnidades = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboTipo = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ValorDesconto = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtInstr1 = New System.Windows.Forms.TextBox()
        Me.txtInstr3 = New System.Windows.Forms.TextBox()
        Me.txtInstr4 = New System.Windows.Forms.TextBox()
        Me.txtInstr2 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Relatórios = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.mensagem = New System.Windows.Forms.TextBox()
        Me.txtInstr5 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(16, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(16, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Bairro"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(3, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Endereço"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Nome"
        '
        'TxtBairro
        '
        Me.TxtBairro.Location = New System.Drawing.Point(57, 141)
        Me.TxtBairro.Name = "TxtBairro"
        Me.TxtBairro.Size = New System.Drawing.Size(134, 20)
        Me.TxtBairro.TabIndex = 4
        '
        'TxtCidade
        '
        Me.TxtCidade.Location = New System.Drawing.Point(243, 141)
        Me.TxtCidade.Name = "TxtCidade"
        Me.TxtCidade.Size = New System.Drawing.Size(172, 20)
        Me.TxtCidade.TabIndex = 5
        '
        'TxtEndereco
        '
        Me.TxtEndereco.Location = New System.Drawing.Point(57, 119)
        Me.TxtEndereco.Name = "TxtEndereco"
        Me.TxtEndereco.Size = New System.Drawing.Size(534, 20)
        Me.TxtEndereco.TabIndex = 3
        '
        'TxtNome
        '
        Me.TxtNome.Location = New System.Drawing.Point(57, 97)
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(534, 20)
        Me.TxtNome.TabIndex = 2
        '
        'TxtCódigo
        '
        Me.TxtCódigo.Location = New System.Drawing.Point(57, 52)
        Me.TxtCódigo.Name = "TxtCódigo"
        Me.TxtCódigo.Size = New System.Drawing.Size(78, 20)
        Me.TxtCódigo.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(197, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Cidade"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(492, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Cep"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(439, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "UF"
        '
        'TxtUf
        '
        Me.TxtUf.Location = New System.Drawing.Point(466, 141)
        Me.TxtUf.Name = "TxtUf"
        Me.TxtUf.Size = New System.Drawing.Size(20, 20)
        Me.TxtUf.TabIndex = 6
        '
        'TxtCep
        '
        Me.TxtCep.Location = New System.Drawing.Point(517, 142)
        Me.TxtCep.Name = "TxtCep"
        Me.TxtCep.Size = New System.Drawing.Size(75, 20)
        Me.TxtCep.TabIndex = 7
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(57, 75)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(172, 20)
        Me.txtCnpj.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(6, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "C.N.P.J."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(19, 169)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Fone"
        '
        'TxtFone
        '
        Me.TxtFone.Location = New System.Drawing.Point(56, 164)
        Me.TxtFone.Name = "TxtFone"
        Me.TxtFone.Size = New System.Drawing.Size(134, 20)
        Me.TxtFone.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(6, 192)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Síndico"
        '
        'TxtSindico
        '
        Me.TxtSindico.Location = New System.Drawing.Point(56, 187)
        Me.TxtSindico.Name = "TxtSindico"
        Me.TxtSindico.Size = New System.Drawing.Size(135, 20)
        Me.TxtSindico.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(198, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Fone"
        '
        'TxtSindicoFone
        '
        Me.TxtSindicoFone.Location = New System.Drawing.Point(243, 187)
        Me.TxtSindicoFone.Name = "TxtSindicoFone"
        Me.TxtSindicoFone.Size = New System.Drawing.Size(167, 20)
        Me.TxtSindicoFone.TabIndex = 10
        '
        'TxtZeladorFone
        '
        Me.TxtZeladorFone.Location = New System.Drawing.Point(243, 210)
        Me.TxtZeladorFone.Name = "TxtZeladorFone"
        Me.TxtZeladorFone.Size = New System.Drawing.Size(167, 20)
        Me.TxtZeladorFone.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(197, 214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Fone"
        '
        'TxtZelador
        '
        Me.TxtZelador.Location = New System.Drawing.Point(56, 210)
        Me.TxtZelador.Name = "TxtZelador"
        Me.TxtZelador.Size = New System.Drawing.Size(134, 20)
        Me.TxtZelador.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(8, 214)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Zelador"
        '
        'TxtSindicoCelular
        '
        Me.TxtSindicoCelular.Location = New System.Drawing.Point(466, 185)
        Me.TxtSindicoCelular.Name = "TxtSindicoCelular"
        Me.TxtSindicoCelular.Size = New System.Drawing.Size(125, 20)
        Me.TxtSindicoCelular.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(421, 190)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Celular"
        '
        'TxtZeladorCelular
        '
        Me.TxtZeladorCelular.Location = New System.Drawing.Point(466, 207)
        Me.TxtZeladorCelular.Name = "TxtZeladorCelular"
        Me.TxtZeladorCelular.Size = New System.Drawing.Size(125, 20)
        Me.TxtZeladorCelular.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(421, 212)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Celular"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.ComboBanco)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TxtObs)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TxtBancoDados)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TxtUnidades)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.ComboTipo)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(7, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(585, 124)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(392, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Banco"
        '
        'ComboBanco
        '
        Me.ComboBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBanco.FormattingEnabled = True
        Me.ComboBanco.Location = New System.Drawing.Point(436, 19)
        Me.ComboBanco.Name = "ComboBanco"
        Me.ComboBanco.Size = New System.Drawing.Size(149, 21)
        Me.ComboBanco.Sorted = True
        Me.ComboBanco.TabIndex = 34
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(165, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(180, 40)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(2, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 13)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "Observações"
        '
        'TxtObs
        '
        Me.TxtObs.Location = New System.Drawing.Point(7, 86)
        Me.TxtObs.Multiline = True
        Me.TxtObs.Name = "TxtObs"
        Me.TxtObs.Size = New System.Drawing.Size(570, 28)
        Me.TxtObs.TabIndex = 18
        Me.TxtObs.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(547, 42)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 21)
        Me.Button1.TabIndex = 17
        Me.Button1.TabStop = False
        Me.Button1.Text = "... "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtBancoDados
        '
        Me.TxtBancoDados.Location = New System.Drawing.Point(117, 42)
        Me.TxtBancoDados.Name = "TxtBancoDados"
        Me.TxtBancoDados.Size = New System.Drawing.Size(424, 20)
        Me.TxtBancoDados.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(2, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Banco de Dados"
        '
        'TxtUnidades
        '
        Me.TxtUnidades.Location = New System.Drawing.Point(117, 19)
        Me.TxtUnidades.Name = "TxtUnidades"
        Me.TxtUnidades.Size = New System.Drawing.Size(105, 20)
        Me.TxtUnidades.TabIndex = 15
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(4, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Número de Unidades"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(226, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Tipo"
        '
        'ComboTipo
        '
        Me.ComboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipo.FormattingEnabled = True
        Me.ComboTipo.Location = New System.Drawing.Point(260, 19)
        Me.ComboTipo.Name = "ComboTipo"
        Me.ComboTipo.Size = New System.Drawing.Size(122, 21)
        Me.ComboTipo.Sorted = True
        Me.ComboTipo.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(57, 25)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(534, 21)
        Me.ComboCondominios.Sorted = True
        Me.ComboCondominios.TabIndex = 32
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(54, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Condomínio"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(201, 1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 22)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Gravar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(299, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 21)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "&Limpar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(500, 1)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 22)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "&Sair"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtInstr5)
        Me.GroupBox3.Controls.Add(Me.ValorDesconto)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.txtInstr1)
        Me.GroupBox3.Controls.Add(Me.txtInstr3)
        Me.GroupBox3.Controls.Add(Me.txtInstr4)
        Me.GroupBox3.Controls.Add(Me.txtInstr2)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(7, 359)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(585, 167)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Instruções do Boleto"
        '
        'ValorDesconto
        '
        Me.ValorDesconto.Location = New System.Drawing.Point(106, 141)
        Me.ValorDesconto.Name = "ValorDesconto"
        Me.ValorDesconto.Size = New System.Drawing.Size(105, 20)
        Me.ValorDesconto.TabIndex = 42
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(3, 148)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(97, 13)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "Valor Desconto R$"
        '
        'txtInstr1
        '
        Me.txtInstr1.Location = New System.Drawing.Point(7, 14)
        Me.txtInstr1.Name = "txtInstr1"
        Me.txtInstr1.Size = New System.Drawing.Size(570, 20)
        Me.txtInstr1.TabIndex = 19
        '
        'txtInstr3
        '
        Me.txtInstr3.Location = New System.Drawing.Point(7, 57)
        Me.txtInstr3.Name = "txtInstr3"
        Me.txtInstr3.Size = New System.Drawing.Size(570, 20)
        Me.txtInstr3.TabIndex = 21
        '
        'txtInstr4
        '
        Me.txtInstr4.Location = New System.Drawing.Point(7, 78)
        Me.txtInstr4.Name = "txtInstr4"
        Me.txtInstr4.Size = New System.Drawing.Size(570, 20)
        Me.txtInstr4.TabIndex = 22
        '
        'txtInstr2
        '
        Me.txtInstr2.Location = New System.Drawing.Point(7, 35)
        Me.txtInstr2.Name = "txtInstr2"
        Me.txtInstr2.Size = New System.Drawing.Size(570, 20)
        Me.txtInstr2.TabIndex = 20
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(395, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(103, 21)
        Me.Button5.TabIndex = 38
        Me.Button5.Text = "Exportar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(16, 546)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Cabeçalho"
        '
        'Relatórios
        '
        Me.Relatórios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Relatórios.FormattingEnabled = True
        Me.Relatórios.Location = New System.Drawing.Point(357, 561)
        Me.Relatórios.Name = "Relatórios"
        Me.Relatórios.Size = New System.Drawing.Size(224, 21)
        Me.Relatórios.TabIndex = 41
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(357, 546)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(141, 13)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "Selecione Tipo de Relatório:"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(489, 588)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(92, 22)
        Me.Button6.TabIndex = 43
        Me.Button6.Text = "&Imprimir"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'mensagem
        '
        Me.mensagem.Location = New System.Drawing.Point(15, 562)
        Me.mensagem.Multiline = True
        Me.mensagem.Name = "mensagem"
        Me.mensagem.Size = New System.Drawing.Size(330, 50)
        Me.mensagem.TabIndex = 44
        '
        'txtInstr5
        '
        Me.txtInstr5.Location = New System.Drawing.Point(7, 100)
        Me.txtInstr5.Name = "txtInstr5"
        Me.txtInstr5.Size = New System.Drawing.Size(570, 20)
        Me.txtInstr5.TabIndex = 43
        '
        'Condominios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 626)
        Me.Controls.Add(Me.mensagem)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Relatórios)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtZeladorCelular)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtSindicoCelular)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtZeladorFone)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtZelador)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtSindicoFone)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtSindico)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtFone)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.TxtCep)
        Me.Controls.Add(Me.TxtUf)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtCódigo)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.TxtEndereco)
        Me.Controls.Add(Me.TxtCidade)
        Me.Controls.Add(Me.TxtBairro)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Condominios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Condominios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBairro As System.Windows.Forms.TextBox
    Friend WithEvents TxtCidade As System.Windows.Forms.TextBox
    Friend WithEvents TxtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents TxtCódigo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUf As System.Windows.Forms.TextBox
    Friend WithEvents TxtCep As System.Windows.Forms.TextBox
    Friend WithEvents txtCnpj As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtFone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtSindico As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtSindicoFone As System.Windows.Forms.TextBox
    Friend WithEvents TxtZeladorFone As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtZelador As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtSindicoCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtZeladorCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUnidades As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TxtBancoDados As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtObs As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInstr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstr3 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstr4 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstr2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBanco As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Relatórios As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents mensagem As System.Windows.Forms.TextBox
    Friend WithEvents ValorDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtInstr5 As System.Windows.Forms.TextBox
End Class
