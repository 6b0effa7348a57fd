<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BoletosIn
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
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Nome = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Unidade = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Bloco = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Obs = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Valor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Documento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataVcto = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboCondominios = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.parcela = New System.Windows.Forms.TextBox()
        Me.parcelar = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(455, 237)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(66, 22)
        Me.Button2.TabIndex = 53
        Me.Button2.Text = "&Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 237)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 22)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "Incluir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Nome)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Unidade)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Bloco)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 55)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(515, 62)
        Me.GroupBox3.TabIndex = 54
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Morador"
        '
        'Nome
        '
        Me.Nome.Location = New System.Drawing.Point(78, 35)
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(431, 20)
        Me.Nome.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(128, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Apto"
        '
        'Unidade
        '
        Me.Unidade.Location = New System.Drawing.Point(163, 12)
        Me.Unidade.Name = "Unidade"
        Me.Unidade.Size = New System.Drawing.Size(76, 20)
        Me.Unidade.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(3, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Bloco"
        '
        'Bloco
        '
        Me.Bloco.Location = New System.Drawing.Point(78, 12)
        Me.Bloco.Name = "Bloco"
        Me.Bloco.Size = New System.Drawing.Size(44, 20)
        Me.Bloco.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.parcelar)
        Me.GroupBox1.Controls.Add(Me.parcela)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Obs)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Valor)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Documento)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DataVcto)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 123)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 99)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(446, 50)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(61, 22)
        Me.Button4.TabIndex = 56
        Me.Button4.Text = "Incluir"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Obs
        '
        Me.Obs.FormattingEnabled = True
        Me.Obs.IntegralHeight = False
        Me.Obs.Location = New System.Drawing.Point(85, 50)
        Me.Obs.Name = "Obs"
        Me.Obs.Size = New System.Drawing.Size(355, 21)
        Me.Obs.Sorted = True
        Me.Obs.TabIndex = 33
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(386, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Valor"
        '
        'Valor
        '
        Me.Valor.Location = New System.Drawing.Point(423, 27)
        Me.Valor.Name = "Valor"
        Me.Valor.Size = New System.Drawing.Size(84, 20)
        Me.Valor.TabIndex = 6
        Me.Valor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(9, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Documento"
        '
        'Documento
        '
        Me.Documento.Location = New System.Drawing.Point(85, 27)
        Me.Documento.Name = "Documento"
        Me.Documento.Size = New System.Drawing.Size(96, 20)
        Me.Documento.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(9, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Obs"
        '
        'DataVcto
        '
        Me.DataVcto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataVcto.Location = New System.Drawing.Point(287, 29)
        Me.DataVcto.Name = "DataVcto"
        Me.DataVcto.Size = New System.Drawing.Size(93, 20)
        Me.DataVcto.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(240, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Vencto"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(12, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Condomínio"
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(12, 28)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(518, 21)
        Me.ComboCondominios.TabIndex = 49
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(84, 237)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(66, 22)
        Me.Button3.TabIndex = 55
        Me.Button3.Text = "Limpar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'parcela
        '
        Me.parcela.Location = New System.Drawing.Point(187, 26)
        Me.parcela.Name = "parcela"
        Me.parcela.Size = New System.Drawing.Size(25, 20)
        Me.parcela.TabIndex = 57
        '
        'parcelar
        '
        Me.parcelar.AutoSize = True
        Me.parcelar.Location = New System.Drawing.Point(187, 3)
        Me.parcelar.Name = "parcelar"
        Me.parcelar.Size = New System.Drawing.Size(62, 17)
        Me.parcelar.TabIndex = 58
        Me.parcelar.Text = "Parcela"
        Me.parcelar.UseVisualStyleBackColor = True
        '
        'BoletosIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 271)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Name = "BoletosIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BoletosIn"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Unidade As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Bloco As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Valor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Documento As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataVcto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Obs As System.Windows.Forms.ComboBox
    Friend WithEvents parcela As System.Windows.Forms.TextBox
    Friend WithEvents parcelar As System.Windows.Forms.CheckBox
End Class
