<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Unidades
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
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.Groupbox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Valor = New System.Windows.Forms.TextBox()
        Me.correio = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCpf = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtCelular = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtTelefone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtCep = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtCidade = New System.Windows.Forms.TextBox()
        Me.TxtUf = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtBairro = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtEndereco = New System.Windows.Forms.TextBox()
        Me.TxtMorador = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSenha = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtPropEmail = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtPropCelular = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtPropTelefone = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtPropCep = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPropCidade = New System.Windows.Forms.TextBox()
        Me.TxtPropUf = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtPropBairro = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtPropEndereco = New System.Windows.Forms.TextBox()
        Me.TxtProp = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtUnidade = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtBloco = New System.Windows.Forms.TextBox()
        Me.ComboMoradores = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Relatórios = New System.Windows.Forms.ComboBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Groupbox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(12, 25)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(557, 21)
        Me.ComboCondominios.Sorted = True
        Me.ComboCondominios.TabIndex = 0
        '
        'Groupbox
        '
        Me.Groupbox.Controls.Add(Me.Label2)
        Me.Groupbox.Controls.Add(Me.Valor)
        Me.Groupbox.Controls.Add(Me.correio)
        Me.Groupbox.Controls.Add(Me.Label1)
        Me.Groupbox.Controls.Add(Me.TxtCpf)
        Me.Groupbox.Controls.Add(Me.Label5)
        Me.Groupbox.Controls.Add(Me.Label13)
        Me.Groupbox.Controls.Add(Me.TxtEmail)
        Me.Groupbox.Controls.Add(Me.Label12)
        Me.Groupbox.Controls.Add(Me.TxtCelular)
        Me.Groupbox.Controls.Add(Me.Label11)
        Me.Groupbox.Controls.Add(Me.TxtTelefone)
        Me.Groupbox.Controls.Add(Me.Label10)
        Me.Groupbox.Controls.Add(Me.TxtCep)
        Me.Groupbox.Controls.Add(Me.Label8)
        Me.Groupbox.Controls.Add(Me.Label9)
        Me.Groupbox.Controls.Add(Me.TxtCidade)
        Me.Groupbox.Controls.Add(Me.TxtUf)
        Me.Groupbox.Controls.Add(Me.Label7)
        Me.Groupbox.Controls.Add(Me.TxtBairro)
        Me.Groupbox.Controls.Add(Me.Label6)
        Me.Groupbox.Controls.Add(Me.TxtEndereco)
        Me.Groupbox.Controls.Add(Me.TxtMorador)
        Me.Groupbox.Controls.Add(Me.TextBox3)
        Me.Groupbox.ForeColor = System.Drawing.Color.Blue
        Me.Groupbox.Location = New System.Drawing.Point(8, 125)
        Me.Groupbox.Name = "Groupbox"
        Me.Groupbox.Size = New System.Drawing.Size(568, 161)
        Me.Groupbox.TabIndex = 23
        Me.Groupbox.TabStop = False
        Me.Groupbox.Text = " Morador "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Valor "
        '
        'Valor
        '
        Me.Valor.Location = New System.Drawing.Point(52, 135)
        Me.Valor.Name = "Valor"
        Me.Valor.Size = New System.Drawing.Size(133, 20)
        Me.Valor.TabIndex = 47
        '
        'correio
        '
        Me.correio.AutoSize = True
        Me.correio.Location = New System.Drawing.Point(430, 113)
        Me.correio.Name = "correio"
        Me.correio.Size = New System.Drawing.Size(117, 17)
        Me.correio.TabIndex = 46
        Me.correio.Text = "Enviar Para Correio"
        Me.correio.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(403, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "CPF"
        '
        'TxtCpf
        '
        Me.TxtCpf.Location = New System.Drawing.Point(430, 87)
        Me.TxtCpf.Name = "TxtCpf"
        Me.TxtCpf.Size = New System.Drawing.Size(131, 20)
        Me.TxtCpf.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Nome"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 117)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "e-mail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(52, 110)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(346, 20)
        Me.TxtEmail.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(201, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Celular"
        '
        'TxtCelular
        '
        Me.TxtCelular.Location = New System.Drawing.Point(247, 87)
        Me.TxtCelular.Name = "TxtCelular"
        Me.TxtCelular.Size = New System.Drawing.Size(151, 20)
        Me.TxtCelular.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(-3, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Telefone"
        '
        'TxtTelefone
        '
        Me.TxtTelefone.Location = New System.Drawing.Point(52, 87)
        Me.TxtTelefone.Name = "TxtTelefone"
        Me.TxtTelefone.Size = New System.Drawing.Size(133, 20)
        Me.TxtTelefone.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(467, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "CEP"
        '
        'TxtCep
        '
        Me.TxtCep.Location = New System.Drawing.Point(501, 65)
        Me.TxtCep.Name = "TxtCep"
        Me.TxtCep.Size = New System.Drawing.Size(60, 20)
        Me.TxtCep.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(404, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "UF"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(201, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Cidade"
        '
        'TxtCidade
        '
        Me.TxtCidade.Location = New System.Drawing.Point(247, 65)
        Me.TxtCidade.Name = "TxtCidade"
        Me.TxtCidade.Size = New System.Drawing.Size(151, 20)
        Me.TxtCidade.TabIndex = 7
        '
        'TxtUf
        '
        Me.TxtUf.Location = New System.Drawing.Point(430, 65)
        Me.TxtUf.Name = "TxtUf"
        Me.TxtUf.Size = New System.Drawing.Size(31, 20)
        Me.TxtUf.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Bairro"
        '
        'TxtBairro
        '
        Me.TxtBairro.Location = New System.Drawing.Point(52, 65)
        Me.TxtBairro.Name = "TxtBairro"
        Me.TxtBairro.Size = New System.Drawing.Size(133, 20)
        Me.TxtBairro.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(-3, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Endereço"
        '
        'TxtEndereco
        '
        Me.TxtEndereco.Location = New System.Drawing.Point(52, 42)
        Me.TxtEndereco.Name = "TxtEndereco"
        Me.TxtEndereco.Size = New System.Drawing.Size(509, 20)
        Me.TxtEndereco.TabIndex = 5
        '
        'TxtMorador
        '
        Me.TxtMorador.Location = New System.Drawing.Point(52, 19)
        Me.TxtMorador.Name = "TxtMorador"
        Me.TxtMorador.Size = New System.Drawing.Size(509, 20)
        Me.TxtMorador.TabIndex = 4
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(52, 19)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(509, 20)
        Me.TextBox3.TabIndex = 24
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtSenha)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TxtPropEmail)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TxtPropCelular)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TxtPropTelefone)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TxtPropCep)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TxtPropCidade)
        Me.GroupBox2.Controls.Add(Me.TxtPropUf)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TxtPropBairro)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TxtPropEndereco)
        Me.GroupBox2.Controls.Add(Me.TxtProp)
        Me.GroupBox2.Controls.Add(Me.TextBox22)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(8, 310)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(568, 141)
        Me.GroupBox2.TabIndex = 44
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Proprietário"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(405, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Senha"
        '
        'TxtSenha
        '
        Me.TxtSenha.Location = New System.Drawing.Point(445, 110)
        Me.TxtSenha.Name = "TxtSenha"
        Me.TxtSenha.Size = New System.Drawing.Size(116, 20)
        Me.TxtSenha.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Nome"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "e-mail"
        '
        'TxtPropEmail
        '
        Me.TxtPropEmail.Location = New System.Drawing.Point(52, 110)
        Me.TxtPropEmail.Name = "TxtPropEmail"
        Me.TxtPropEmail.Size = New System.Drawing.Size(346, 20)
        Me.TxtPropEmail.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(201, 94)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "Celular"
        '
        'TxtPropCelular
        '
        Me.TxtPropCelular.Location = New System.Drawing.Point(247, 87)
        Me.TxtPropCelular.Name = "TxtPropCelular"
        Me.TxtPropCelular.Size = New System.Drawing.Size(151, 20)
        Me.TxtPropCelular.TabIndex = 20
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(-3, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Telefone"
        '
        'TxtPropTelefone
        '
        Me.TxtPropTelefone.Location = New System.Drawing.Point(52, 87)
        Me.TxtPropTelefone.Name = "TxtPropTelefone"
        Me.TxtPropTelefone.Size = New System.Drawing.Size(133, 20)
        Me.TxtPropTelefone.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(467, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "CEP"
        '
        'TxtPropCep
        '
        Me.TxtPropCep.Location = New System.Drawing.Point(501, 65)
        Me.TxtPropCep.Name = "TxtPropCep"
        Me.TxtPropCep.Size = New System.Drawing.Size(60, 20)
        Me.TxtPropCep.TabIndex = 18
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(404, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(21, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "UF"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(201, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Cidade"
        '
        'TxtPropCidade
        '
        Me.TxtPropCidade.Location = New System.Drawing.Point(247, 65)
        Me.TxtPropCidade.Name = "TxtPropCidade"
        Me.TxtPropCidade.Size = New System.Drawing.Size(151, 20)
        Me.TxtPropCidade.TabIndex = 16
        '
        'TxtPropUf
        '
        Me.TxtPropUf.Location = New System.Drawing.Point(430, 65)
        Me.TxtPropUf.Name = "TxtPropUf"
        Me.TxtPropUf.Size = New System.Drawing.Size(31, 20)
        Me.TxtPropUf.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 13)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Bairro"
        '
        'TxtPropBairro
        '
        Me.TxtPropBairro.Location = New System.Drawing.Point(52, 65)
        Me.TxtPropBairro.Name = "TxtPropBairro"
        Me.TxtPropBairro.Size = New System.Drawing.Size(133, 20)
        Me.TxtPropBairro.TabIndex = 15
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(-3, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "Endereço"
        '
        'TxtPropEndereco
        '
        Me.TxtPropEndereco.Location = New System.Drawing.Point(52, 42)
        Me.TxtPropEndereco.Name = "TxtPropEndereco"
        Me.TxtPropEndereco.Size = New System.Drawing.Size(509, 20)
        Me.TxtPropEndereco.TabIndex = 14
        '
        'TxtProp
        '
        Me.TxtProp.Location = New System.Drawing.Point(52, 19)
        Me.TxtProp.Name = "TxtProp"
        Me.TxtProp.Size = New System.Drawing.Size(509, 20)
        Me.TxtProp.TabIndex = 13
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(52, 19)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(509, 20)
        Me.TextBox22.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(12, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Condomínio"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.txtUnidade)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.TxtBloco)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 75)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(555, 44)
        Me.GroupBox3.TabIndex = 46
        Me.GroupBox3.TabStop = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(473, 10)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(82, 22)
        Me.Button7.TabIndex = 13
        Me.Button7.Text = "Cálculos"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(388, 10)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(82, 22)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Ocorrências"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(301, 10)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(82, 22)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "Lançamentos"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(213, 10)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 22)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Localizar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(99, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Apto"
        '
        'txtUnidade
        '
        Me.txtUnidade.Location = New System.Drawing.Point(131, 12)
        Me.txtUnidade.Name = "txtUnidade"
        Me.txtUnidade.Size = New System.Drawing.Size(76, 20)
        Me.txtUnidade.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(10, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Bloco"
        '
        'TxtBloco
        '
        Me.TxtBloco.Location = New System.Drawing.Point(46, 12)
        Me.TxtBloco.Name = "TxtBloco"
        Me.TxtBloco.Size = New System.Drawing.Size(44, 20)
        Me.TxtBloco.TabIndex = 2
        '
        'ComboMoradores
        '
        Me.ComboMoradores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMoradores.FormattingEnabled = True
        Me.ComboMoradores.Location = New System.Drawing.Point(12, 52)
        Me.ComboMoradores.Name = "ComboMoradores"
        Me.ComboMoradores.Size = New System.Drawing.Size(472, 21)
        Me.ComboMoradores.Sorted = True
        Me.ComboMoradores.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 455)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 24)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "&Gravar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(490, 455)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 24)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "&Sair"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(110, 455)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 24)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "&Limpar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(392, 454)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(92, 25)
        Me.Button8.TabIndex = 49
        Me.Button8.Text = "&Imprimir"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Relatórios
        '
        Me.Relatórios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Relatórios.FormattingEnabled = True
        Me.Relatórios.Location = New System.Drawing.Point(208, 457)
        Me.Relatórios.Name = "Relatórios"
        Me.Relatórios.Size = New System.Drawing.Size(179, 21)
        Me.Relatórios.TabIndex = 47
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Button9
        '
        Me.Button9.Image = My.Resources.Resources.luupa
        Me.Button9.Location = New System.Drawing.Point(487, 52)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(82, 22)
        Me.Button9.TabIndex = 50
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Unidades
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 490)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboMoradores)
        Me.Controls.Add(Me.Relatórios)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Groupbox)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Name = "Unidades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unidades"
        Me.Groupbox.ResumeLayout(False)
        Me.Groupbox.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents Groupbox As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtCep As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtCidade As System.Windows.Forms.TextBox
    Friend WithEvents TxtUf As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents TxtMorador As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtPropEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtPropCelular As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtPropTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtPropCep As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtPropCidade As System.Windows.Forms.TextBox
    Friend WithEvents TxtPropUf As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtPropBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtPropEndereco As System.Windows.Forms.TextBox
    Friend WithEvents TxtProp As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtUnidade As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtBloco As System.Windows.Forms.TextBox
    Friend WithEvents ComboMoradores As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCpf As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents correio As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Valor As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Relatórios As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSenha As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button

End Class
