<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Excel_Procura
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDescrição = New System.Windows.Forms.TextBox()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.nomePlanilhaExcel = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.LabelSaldoAnterior = New System.Windows.Forms.Label()
        Me.labelPagamentos = New System.Windows.Forms.Label()
        Me.LabelTaxas = New System.Windows.Forms.Label()
        Me.LabelCobrança = New System.Windows.Forms.Label()
        Me.LabelDepósitos = New System.Windows.Forms.Label()
        Me.LabelSaldoAtual = New System.Windows.Forms.Label()
        Me.LabelTotalCréditos = New System.Windows.Forms.Label()
        Me.LabelTotalDébitos = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.DataLançamento = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelSaldoAtualcalculado = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(400, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Localizar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nome do Arquivo"
        '
        'TxtDescrição
        '
        Me.TxtDescrição.Location = New System.Drawing.Point(15, 28)
        Me.TxtDescrição.Name = "TxtDescrição"
        Me.TxtDescrição.Size = New System.Drawing.Size(379, 20)
        Me.TxtDescrição.TabIndex = 2
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(15, 100)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(460, 233)
        Me.DataGridView1.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(400, 339)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 66)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(400, 71)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Importar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'nomePlanilhaExcel
        '
        Me.nomePlanilhaExcel.Location = New System.Drawing.Point(15, 74)
        Me.nomePlanilhaExcel.Name = "nomePlanilhaExcel"
        Me.nomePlanilhaExcel.Size = New System.Drawing.Size(379, 20)
        Me.nomePlanilhaExcel.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Nome da Planilha"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(15, 339)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 66)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Processar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'LabelSaldoAnterior
        '
        Me.LabelSaldoAnterior.AutoSize = True
        Me.LabelSaldoAnterior.Location = New System.Drawing.Point(481, 100)
        Me.LabelSaldoAnterior.Name = "LabelSaldoAnterior"
        Me.LabelSaldoAnterior.Size = New System.Drawing.Size(73, 13)
        Me.LabelSaldoAnterior.TabIndex = 9
        Me.LabelSaldoAnterior.Text = "Saldo Anterior"
        '
        'labelPagamentos
        '
        Me.labelPagamentos.AutoSize = True
        Me.labelPagamentos.Location = New System.Drawing.Point(482, 222)
        Me.labelPagamentos.Name = "labelPagamentos"
        Me.labelPagamentos.Size = New System.Drawing.Size(66, 13)
        Me.labelPagamentos.TabIndex = 10
        Me.labelPagamentos.Text = "Pagamentos"
        '
        'LabelTaxas
        '
        Me.LabelTaxas.AutoSize = True
        Me.LabelTaxas.Location = New System.Drawing.Point(482, 245)
        Me.LabelTaxas.Name = "LabelTaxas"
        Me.LabelTaxas.Size = New System.Drawing.Size(36, 13)
        Me.LabelTaxas.TabIndex = 11
        Me.LabelTaxas.Text = "Taxas"
        '
        'LabelCobrança
        '
        Me.LabelCobrança.AutoSize = True
        Me.LabelCobrança.Location = New System.Drawing.Point(482, 132)
        Me.LabelCobrança.Name = "LabelCobrança"
        Me.LabelCobrança.Size = New System.Drawing.Size(53, 13)
        Me.LabelCobrança.TabIndex = 12
        Me.LabelCobrança.Text = "Cobrança"
        '
        'LabelDepósitos
        '
        Me.LabelDepósitos.AutoSize = True
        Me.LabelDepósitos.Location = New System.Drawing.Point(482, 154)
        Me.LabelDepósitos.Name = "LabelDepósitos"
        Me.LabelDepósitos.Size = New System.Drawing.Size(54, 13)
        Me.LabelDepósitos.TabIndex = 13
        Me.LabelDepósitos.Text = "Depósitos"
        '
        'LabelSaldoAtual
        '
        Me.LabelSaldoAtual.AutoSize = True
        Me.LabelSaldoAtual.Location = New System.Drawing.Point(481, 301)
        Me.LabelSaldoAtual.Name = "LabelSaldoAtual"
        Me.LabelSaldoAtual.Size = New System.Drawing.Size(61, 13)
        Me.LabelSaldoAtual.TabIndex = 14
        Me.LabelSaldoAtual.Text = "Saldo Atual"
        '
        'LabelTotalCréditos
        '
        Me.LabelTotalCréditos.AutoSize = True
        Me.LabelTotalCréditos.Location = New System.Drawing.Point(482, 184)
        Me.LabelTotalCréditos.Name = "LabelTotalCréditos"
        Me.LabelTotalCréditos.Size = New System.Drawing.Size(66, 13)
        Me.LabelTotalCréditos.TabIndex = 15
        Me.LabelTotalCréditos.Text = "Pagamentos"
        '
        'LabelTotalDébitos
        '
        Me.LabelTotalDébitos.AutoSize = True
        Me.LabelTotalDébitos.Location = New System.Drawing.Point(481, 272)
        Me.LabelTotalDébitos.Name = "LabelTotalDébitos"
        Me.LabelTotalDébitos.Size = New System.Drawing.Size(36, 13)
        Me.LabelTotalDébitos.TabIndex = 16
        Me.LabelTotalDébitos.Text = "Taxas"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(643, 339)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 66)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Gerar Lançamentos"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'DataLançamento
        '
        Me.DataLançamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataLançamento.Location = New System.Drawing.Point(612, 25)
        Me.DataLançamento.Name = "DataLançamento"
        Me.DataLançamento.Size = New System.Drawing.Size(106, 20)
        Me.DataLançamento.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(609, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Data Lançamento"
        '
        'LabelSaldoAtualcalculado
        '
        Me.LabelSaldoAtualcalculado.AutoSize = True
        Me.LabelSaldoAtualcalculado.Location = New System.Drawing.Point(482, 320)
        Me.LabelSaldoAtualcalculado.Name = "LabelSaldoAtualcalculado"
        Me.LabelSaldoAtualcalculado.Size = New System.Drawing.Size(61, 13)
        Me.LabelSaldoAtualcalculado.TabIndex = 20
        Me.LabelSaldoAtualcalculado.Text = "Saldo Atual"
        '
        'Excel_Procura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 417)
        Me.Controls.Add(Me.LabelSaldoAtualcalculado)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DataLançamento)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LabelTotalDébitos)
        Me.Controls.Add(Me.LabelTotalCréditos)
        Me.Controls.Add(Me.LabelSaldoAtual)
        Me.Controls.Add(Me.LabelDepósitos)
        Me.Controls.Add(Me.LabelCobrança)
        Me.Controls.Add(Me.LabelTaxas)
        Me.Controls.Add(Me.labelPagamentos)
        Me.Controls.Add(Me.LabelSaldoAnterior)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.nomePlanilhaExcel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtDescrição)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Excel_Procura"
        Me.Text = "Excel_Procura"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDescrição As System.Windows.Forms.TextBox
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents nomePlanilhaExcel As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LabelSaldoAnterior As System.Windows.Forms.Label
    Friend WithEvents labelPagamentos As System.Windows.Forms.Label
    Friend WithEvents LabelTaxas As System.Windows.Forms.Label
    Friend WithEvents LabelCobrança As System.Windows.Forms.Label
    Friend WithEvents LabelDepósitos As System.Windows.Forms.Label
    Friend WithEvents LabelSaldoAtual As System.Windows.Forms.Label
    Friend WithEvents LabelTotalCréditos As System.Windows.Forms.Label
    Friend WithEvents LabelTotalDébitos As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents DataLançamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelSaldoAtualcalculado As System.Windows.Forms.Label
End Class
