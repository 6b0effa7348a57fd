<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Contas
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
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.Vencimento = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ValorDaConta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DescriçãoDaConta = New System.Windows.Forms.TextBox()
        Me.ComboTipo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboFornecedor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboCategoria = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Pagamento = New System.Windows.Forms.DateTimePicker()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Cheque = New System.Windows.Forms.ComboBox()
        Me.contador = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(9, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Condomínio"
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(12, 24)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(467, 21)
        Me.ComboCondominios.Sorted = True
        Me.ComboCondominios.TabIndex = 0
        '
        'Vencimento
        '
        Me.Vencimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Vencimento.Location = New System.Drawing.Point(12, 72)
        Me.Vencimento.Name = "Vencimento"
        Me.Vencimento.Size = New System.Drawing.Size(98, 20)
        Me.Vencimento.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Vencimento"
        '
        'ValorDaConta
        '
        Me.ValorDaConta.Location = New System.Drawing.Point(116, 72)
        Me.ValorDaConta.Name = "ValorDaConta"
        Me.ValorDaConta.Size = New System.Drawing.Size(100, 20)
        Me.ValorDaConta.TabIndex = 2
        Me.ValorDaConta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(113, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Valor R$"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Descrição da Conta"
        '
        'DescriçãoDaConta
        '
        Me.DescriçãoDaConta.Location = New System.Drawing.Point(15, 112)
        Me.DescriçãoDaConta.Name = "DescriçãoDaConta"
        Me.DescriçãoDaConta.Size = New System.Drawing.Size(531, 20)
        Me.DescriçãoDaConta.TabIndex = 5
        '
        'ComboTipo
        '
        Me.ComboTipo.FormattingEnabled = True
        Me.ComboTipo.Location = New System.Drawing.Point(15, 151)
        Me.ComboTipo.Name = "ComboTipo"
        Me.ComboTipo.Size = New System.Drawing.Size(223, 21)
        Me.ComboTipo.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Tipo "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Fornecedor"
        '
        'ComboFornecedor
        '
        Me.ComboFornecedor.FormattingEnabled = True
        Me.ComboFornecedor.Location = New System.Drawing.Point(12, 231)
        Me.ComboFornecedor.Name = "ComboFornecedor"
        Me.ComboFornecedor.Size = New System.Drawing.Size(467, 21)
        Me.ComboFornecedor.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Categoria/Conta"
        '
        'ComboCategoria
        '
        Me.ComboCategoria.FormattingEnabled = True
        Me.ComboCategoria.Location = New System.Drawing.Point(12, 191)
        Me.ComboCategoria.Name = "ComboCategoria"
        Me.ComboCategoria.Size = New System.Drawing.Size(467, 21)
        Me.ComboCategoria.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(326, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Pagamento"
        '
        'Pagamento
        '
        Me.Pagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Pagamento.Location = New System.Drawing.Point(315, 72)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.ShowCheckBox = True
        Me.Pagamento.Size = New System.Drawing.Size(109, 20)
        Me.Pagamento.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 258)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(55, 36)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Gravar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(490, 258)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(55, 36)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Sair"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(427, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "Cheque"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(485, 12)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(61, 43)
        Me.Button6.TabIndex = 57
        Me.Button6.Text = "Localizar Contas"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Cheque
        '
        Me.Cheque.FormattingEnabled = True
        Me.Cheque.Location = New System.Drawing.Point(430, 71)
        Me.Cheque.Name = "Cheque"
        Me.Cheque.Size = New System.Drawing.Size(115, 21)
        Me.Cheque.TabIndex = 58
        '
        'contador
        '
        Me.contador.Location = New System.Drawing.Point(222, 51)
        Me.contador.Name = "contador"
        Me.contador.Size = New System.Drawing.Size(25, 20)
        Me.contador.TabIndex = 59
        Me.contador.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(73, 258)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(55, 36)
        Me.Button7.TabIndex = 60
        Me.Button7.Text = "Limpar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Contas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 306)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.contador)
        Me.Controls.Add(Me.Cheque)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Pagamento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboCategoria)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboFornecedor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboTipo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DescriçãoDaConta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ValorDaConta)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Vencimento)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Name = "Contas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contas a Pagar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents Vencimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ValorDaConta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DescriçãoDaConta As System.Windows.Forms.TextBox
    Friend WithEvents ComboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboFornecedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Pagamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Cheque As System.Windows.Forms.ComboBox
    Friend WithEvents contador As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button

End Class
