<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calcular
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataPagto = New System.Windows.Forms.DateTimePicker()
        Me.Valor = New System.Windows.Forms.TextBox()
        Me.Multa = New System.Windows.Forms.TextBox()
        Me.Juros = New System.Windows.Forms.TextBox()
        Me.Honorários = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Total = New System.Windows.Forms.TextBox()
        Me.dias = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.email = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtInstrução5 = New System.Windows.Forms.TextBox()
        Me.txtInstrução4 = New System.Windows.Forms.TextBox()
        Me.txtInstrução3 = New System.Windows.Forms.TextBox()
        Me.txtInstrução2 = New System.Windows.Forms.TextBox()
        Me.txtInstrução1 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.DataVcto = New System.Windows.Forms.DateTimePicker()
        Me.Correção = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtDesconto = New System.Windows.Forms.TextBox()
        Me.ws_emailcópia = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 431)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 59)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Calcular"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(445, 431)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 59)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "&Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataPagto
        '
        Me.DataPagto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataPagto.Location = New System.Drawing.Point(387, 3)
        Me.DataPagto.Name = "DataPagto"
        Me.DataPagto.Size = New System.Drawing.Size(90, 20)
        Me.DataPagto.TabIndex = 2
        '
        'Valor
        '
        Me.Valor.Location = New System.Drawing.Point(140, 28)
        Me.Valor.Name = "Valor"
        Me.Valor.Size = New System.Drawing.Size(132, 20)
        Me.Valor.TabIndex = 3
        Me.Valor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Multa
        '
        Me.Multa.Location = New System.Drawing.Point(140, 70)
        Me.Multa.Name = "Multa"
        Me.Multa.Size = New System.Drawing.Size(132, 20)
        Me.Multa.TabIndex = 4
        Me.Multa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Juros
        '
        Me.Juros.Location = New System.Drawing.Point(140, 92)
        Me.Juros.Name = "Juros"
        Me.Juros.Size = New System.Drawing.Size(132, 20)
        Me.Juros.TabIndex = 5
        Me.Juros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Honorários
        '
        Me.Honorários.Location = New System.Drawing.Point(140, 113)
        Me.Honorários.Name = "Honorários"
        Me.Honorários.Size = New System.Drawing.Size(132, 20)
        Me.Honorários.TabIndex = 6
        Me.Honorários.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(279, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Data de Pagamento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Valor do Débito"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Multa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Juros"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Honorários"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Total a Pagar"
        '
        'Total
        '
        Me.Total.Location = New System.Drawing.Point(140, 161)
        Me.Total.Name = "Total"
        Me.Total.Size = New System.Drawing.Size(132, 20)
        Me.Total.TabIndex = 13
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dias
        '
        Me.dias.Location = New System.Drawing.Point(64, 92)
        Me.dias.Name = "dias"
        Me.dias.Size = New System.Drawing.Size(38, 20)
        Me.dias.TabIndex = 14
        Me.dias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(108, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "dias"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Data de Vencimento"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(95, 431)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 59)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Gerar Boleto"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(430, 201)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(98, 36)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "Atualizar e-mail no Cadastro"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'email
        '
        Me.email.Location = New System.Drawing.Point(18, 210)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(406, 20)
        Me.email.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 194)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "e-mail"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.txtInstrução5)
        Me.GroupBox1.Controls.Add(Me.txtInstrução4)
        Me.GroupBox1.Controls.Add(Me.txtInstrução3)
        Me.GroupBox1.Controls.Add(Me.txtInstrução2)
        Me.GroupBox1.Controls.Add(Me.txtInstrução1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 243)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 182)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Instruções "
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 149)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(116, 27)
        Me.Button6.TabIndex = 24
        Me.Button6.Text = "Limpar Instruções"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtInstrução5
        '
        Me.txtInstrução5.Location = New System.Drawing.Point(6, 123)
        Me.txtInstrução5.MaxLength = 80
        Me.txtInstrução5.Name = "txtInstrução5"
        Me.txtInstrução5.Size = New System.Drawing.Size(504, 20)
        Me.txtInstrução5.TabIndex = 26
        '
        'txtInstrução4
        '
        Me.txtInstrução4.Location = New System.Drawing.Point(6, 97)
        Me.txtInstrução4.MaxLength = 80
        Me.txtInstrução4.Name = "txtInstrução4"
        Me.txtInstrução4.Size = New System.Drawing.Size(504, 20)
        Me.txtInstrução4.TabIndex = 25
        '
        'txtInstrução3
        '
        Me.txtInstrução3.Location = New System.Drawing.Point(6, 71)
        Me.txtInstrução3.MaxLength = 80
        Me.txtInstrução3.Name = "txtInstrução3"
        Me.txtInstrução3.Size = New System.Drawing.Size(504, 20)
        Me.txtInstrução3.TabIndex = 24
        '
        'txtInstrução2
        '
        Me.txtInstrução2.Location = New System.Drawing.Point(6, 45)
        Me.txtInstrução2.MaxLength = 80
        Me.txtInstrução2.Name = "txtInstrução2"
        Me.txtInstrução2.Size = New System.Drawing.Size(504, 20)
        Me.txtInstrução2.TabIndex = 23
        '
        'txtInstrução1
        '
        Me.txtInstrução1.Location = New System.Drawing.Point(6, 19)
        Me.txtInstrução1.MaxLength = 80
        Me.txtInstrução1.Name = "txtInstrução1"
        Me.txtInstrução1.Size = New System.Drawing.Size(504, 20)
        Me.txtInstrução1.TabIndex = 22
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(189, 431)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(81, 59)
        Me.Button7.TabIndex = 24
        Me.Button7.Text = "Enviar Boleto por e-mail"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'DataVcto
        '
        Me.DataVcto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataVcto.Location = New System.Drawing.Point(140, 3)
        Me.DataVcto.Name = "DataVcto"
        Me.DataVcto.Size = New System.Drawing.Size(133, 20)
        Me.DataVcto.TabIndex = 25
        '
        'Correção
        '
        Me.Correção.Location = New System.Drawing.Point(140, 49)
        Me.Correção.Name = "Correção"
        Me.Correção.Size = New System.Drawing.Size(132, 20)
        Me.Correção.TabIndex = 26
        Me.Correção.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Correção"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(278, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Correção"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(348, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Correção"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(279, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Correção"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Desconto"
        '
        'TxtDesconto
        '
        Me.TxtDesconto.Location = New System.Drawing.Point(140, 135)
        Me.TxtDesconto.Name = "TxtDesconto"
        Me.TxtDesconto.Size = New System.Drawing.Size(132, 20)
        Me.TxtDesconto.TabIndex = 32
        Me.TxtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ws_emailcópia
        '
        Me.ws_emailcópia.Location = New System.Drawing.Point(430, 118)
        Me.ws_emailcópia.Name = "ws_emailcópia"
        Me.ws_emailcópia.Size = New System.Drawing.Size(98, 20)
        Me.ws_emailcópia.TabIndex = 34
        Me.ws_emailcópia.Visible = False
        '
        'Calcular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 502)
        Me.Controls.Add(Me.ws_emailcópia)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtDesconto)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Correção)
        Me.Controls.Add(Me.DataVcto)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dias)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Honorários)
        Me.Controls.Add(Me.Juros)
        Me.Controls.Add(Me.Multa)
        Me.Controls.Add(Me.Valor)
        Me.Controls.Add(Me.DataPagto)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Calcular"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcular"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataPagto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Valor As System.Windows.Forms.TextBox
    Friend WithEvents Multa As System.Windows.Forms.TextBox
    Friend WithEvents Juros As System.Windows.Forms.TextBox
    Friend WithEvents Honorários As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Total As System.Windows.Forms.TextBox
    Friend WithEvents dias As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtInstrução5 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstrução4 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstrução3 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstrução2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInstrução1 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents DataVcto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Correção As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents ws_emailcópia As System.Windows.Forms.TextBox
End Class
