<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PosiçãoFinanceira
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
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Vencimento = New System.Windows.Forms.DateTimePicker()
        Me.dodia = New System.Windows.Forms.RadioButton()
        Me.até = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Unidade = New System.Windows.Forms.TextBox()
        Me.bloco = New System.Windows.Forms.TextBox()
        Me.DataPagto = New System.Windows.Forms.DateTimePicker()
        Me.pagos = New System.Windows.Forms.RadioButton()
        Me.Emaberto = New System.Windows.Forms.RadioButton()
        Me.todos = New System.Windows.Forms.RadioButton()
        Me.ListaInadimplentes = New System.Windows.Forms.RadioButton()
        Me.CartaCobrança = New System.Windows.Forms.RadioButton()
        Me.planilha = New System.Windows.Forms.RadioButton()
        Me.PagosNoDia = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(12, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Condomínio"
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(12, 30)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(577, 21)
        Me.ComboCondominios.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Vencimento)
        Me.GroupBox1.Controls.Add(Me.dodia)
        Me.GroupBox1.Controls.Add(Me.até)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(577, 72)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Data de Referência "
        '
        'Vencimento
        '
        Me.Vencimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Vencimento.Location = New System.Drawing.Point(177, 28)
        Me.Vencimento.Name = "Vencimento"
        Me.Vencimento.Size = New System.Drawing.Size(93, 20)
        Me.Vencimento.TabIndex = 21
        '
        'dodia
        '
        Me.dodia.AutoSize = True
        Me.dodia.Location = New System.Drawing.Point(6, 42)
        Me.dodia.Name = "dodia"
        Me.dodia.Size = New System.Drawing.Size(154, 17)
        Me.dodia.TabIndex = 1
        Me.dodia.TabStop = True
        Me.dodia.Text = "Posição Financeira Do Dia:"
        Me.dodia.UseVisualStyleBackColor = True
        '
        'até
        '
        Me.até.AutoSize = True
        Me.até.Location = New System.Drawing.Point(6, 19)
        Me.até.Name = "até"
        Me.até.Size = New System.Drawing.Size(165, 17)
        Me.até.TabIndex = 0
        Me.até.TabStop = True
        Me.até.Text = "Posição Financeira Até o Dia:"
        Me.até.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Unidade)
        Me.GroupBox2.Controls.Add(Me.bloco)
        Me.GroupBox2.Controls.Add(Me.DataPagto)
        Me.GroupBox2.Controls.Add(Me.pagos)
        Me.GroupBox2.Controls.Add(Me.Emaberto)
        Me.GroupBox2.Controls.Add(Me.todos)
        Me.GroupBox2.Controls.Add(Me.ListaInadimplentes)
        Me.GroupBox2.Controls.Add(Me.CartaCobrança)
        Me.GroupBox2.Controls.Add(Me.planilha)
        Me.GroupBox2.Controls.Add(Me.PagosNoDia)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 135)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(577, 184)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Selecione Tipo de Relatório"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(279, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Unidade"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(136, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Bloco"
        Me.Label1.Visible = False
        '
        'Unidade
        '
        Me.Unidade.Location = New System.Drawing.Point(332, 131)
        Me.Unidade.Name = "Unidade"
        Me.Unidade.Size = New System.Drawing.Size(93, 20)
        Me.Unidade.TabIndex = 23
        Me.Unidade.Visible = False
        '
        'bloco
        '
        Me.bloco.Location = New System.Drawing.Point(180, 131)
        Me.bloco.Name = "bloco"
        Me.bloco.Size = New System.Drawing.Size(93, 20)
        Me.bloco.TabIndex = 10
        Me.bloco.Visible = False
        '
        'DataPagto
        '
        Me.DataPagto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataPagto.Location = New System.Drawing.Point(180, 154)
        Me.DataPagto.Name = "DataPagto"
        Me.DataPagto.Size = New System.Drawing.Size(93, 20)
        Me.DataPagto.TabIndex = 22
        '
        'pagos
        '
        Me.pagos.AutoSize = True
        Me.pagos.Location = New System.Drawing.Point(6, 19)
        Me.pagos.Name = "pagos"
        Me.pagos.Size = New System.Drawing.Size(176, 17)
        Me.pagos.TabIndex = 7
        Me.pagos.TabStop = True
        Me.pagos.Text = "Imprimir Somente Boletos Pagos"
        Me.pagos.UseVisualStyleBackColor = True
        '
        'Emaberto
        '
        Me.Emaberto.AutoSize = True
        Me.Emaberto.Location = New System.Drawing.Point(6, 42)
        Me.Emaberto.Name = "Emaberto"
        Me.Emaberto.Size = New System.Drawing.Size(194, 17)
        Me.Emaberto.TabIndex = 6
        Me.Emaberto.TabStop = True
        Me.Emaberto.Text = "Imprimir Somente Boletos em Aberto"
        Me.Emaberto.UseVisualStyleBackColor = True
        '
        'todos
        '
        Me.todos.AutoSize = True
        Me.todos.Location = New System.Drawing.Point(6, 65)
        Me.todos.Name = "todos"
        Me.todos.Size = New System.Drawing.Size(145, 17)
        Me.todos.TabIndex = 5
        Me.todos.TabStop = True
        Me.todos.Text = "Imprimir Todos os Boletos"
        Me.todos.UseVisualStyleBackColor = True
        '
        'ListaInadimplentes
        '
        Me.ListaInadimplentes.AutoSize = True
        Me.ListaInadimplentes.Location = New System.Drawing.Point(6, 88)
        Me.ListaInadimplentes.Name = "ListaInadimplentes"
        Me.ListaInadimplentes.Size = New System.Drawing.Size(130, 17)
        Me.ListaInadimplentes.TabIndex = 4
        Me.ListaInadimplentes.TabStop = True
        Me.ListaInadimplentes.Text = "Lista de Inadimplentes"
        Me.ListaInadimplentes.UseVisualStyleBackColor = True
        '
        'CartaCobrança
        '
        Me.CartaCobrança.AutoSize = True
        Me.CartaCobrança.Location = New System.Drawing.Point(6, 111)
        Me.CartaCobrança.Name = "CartaCobrança"
        Me.CartaCobrança.Size = New System.Drawing.Size(114, 17)
        Me.CartaCobrança.TabIndex = 3
        Me.CartaCobrança.TabStop = True
        Me.CartaCobrança.Text = "Carta de Cobrança"
        Me.CartaCobrança.UseVisualStyleBackColor = True
        '
        'planilha
        '
        Me.planilha.AutoSize = True
        Me.planilha.Location = New System.Drawing.Point(6, 134)
        Me.planilha.Name = "planilha"
        Me.planilha.Size = New System.Drawing.Size(106, 17)
        Me.planilha.TabIndex = 2
        Me.planilha.TabStop = True
        Me.planilha.Text = "Planilha Devedor"
        Me.planilha.UseVisualStyleBackColor = True
        '
        'PagosNoDia
        '
        Me.PagosNoDia.AutoSize = True
        Me.PagosNoDia.Location = New System.Drawing.Point(6, 157)
        Me.PagosNoDia.Name = "PagosNoDia"
        Me.PagosNoDia.Size = New System.Drawing.Size(168, 17)
        Me.PagosNoDia.TabIndex = 1
        Me.PagosNoDia.TabStop = True
        Me.PagosNoDia.Text = "Imprimir Boletos Pagos no Dia:"
        Me.PagosNoDia.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 325)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 32)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(525, 325)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 32)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "&Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PosiçãoFinanceira
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 364)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Name = "PosiçãoFinanceira"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PosiçãoFinanceira"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dodia As System.Windows.Forms.RadioButton
    Friend WithEvents até As System.Windows.Forms.RadioButton
    Friend WithEvents Vencimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pagos As System.Windows.Forms.RadioButton
    Friend WithEvents Emaberto As System.Windows.Forms.RadioButton
    Friend WithEvents todos As System.Windows.Forms.RadioButton
    Friend WithEvents ListaInadimplentes As System.Windows.Forms.RadioButton
    Friend WithEvents CartaCobrança As System.Windows.Forms.RadioButton
    Friend WithEvents planilha As System.Windows.Forms.RadioButton
    Friend WithEvents PagosNoDia As System.Windows.Forms.RadioButton
    Friend WithEvents DataPagto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Unidade As System.Windows.Forms.TextBox
    Friend WithEvents bloco As System.Windows.Forms.TextBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
