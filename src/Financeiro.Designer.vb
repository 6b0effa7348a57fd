<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Financeiro
    Inherits System.Windows.Forms.Form

    'Form remplaça o dispose para limpar a lista de componentes.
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
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboCondominios = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Todos = New System.Windows.Forms.RadioButton
        Me.Dodia = New System.Windows.Forms.RadioButton
        Me.DataVcto = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Button10 = New System.Windows.Forms.Button
        Me.ComboBloco = New System.Windows.Forms.ComboBox
        Me.ComboUnidade = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(13, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Condomínio"
        '
        'ComboCondominios
        '
        Me.ComboCondominios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondominios.FormattingEnabled = True
        Me.ComboCondominios.Location = New System.Drawing.Point(16, 25)
        Me.ComboCondominios.Name = "ComboCondominios"
        Me.ComboCondominios.Size = New System.Drawing.Size(544, 21)
        Me.ComboCondominios.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Todos)
        Me.GroupBox1.Controls.Add(Me.Dodia)
        Me.GroupBox1.Controls.Add(Me.DataVcto)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(566, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 40)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Vencimento "
        '
        'Todos
        '
        Me.Todos.AutoSize = True
        Me.Todos.Location = New System.Drawing.Point(167, 15)
        Me.Todos.Name = "Todos"
        Me.Todos.Size = New System.Drawing.Size(55, 17)
        Me.Todos.TabIndex = 23
        Me.Todos.TabStop = True
        Me.Todos.Text = "Todos"
        Me.Todos.UseVisualStyleBackColor = True
        '
        'Dodia
        '
        Me.Dodia.AutoSize = True
        Me.Dodia.Location = New System.Drawing.Point(4, 16)
        Me.Dodia.Name = "Dodia"
        Me.Dodia.Size = New System.Drawing.Size(58, 17)
        Me.Dodia.TabIndex = 22
        Me.Dodia.TabStop = True
        Me.Dodia.Text = "Do Dia"
        Me.Dodia.UseVisualStyleBackColor = True
        '
        'DataVcto
        '
        Me.DataVcto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DataVcto.Location = New System.Drawing.Point(68, 12)
        Me.DataVcto.Name = "DataVcto"
        Me.DataVcto.Size = New System.Drawing.Size(93, 20)
        Me.DataVcto.TabIndex = 21
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(318, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 24)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Todos"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(948, 52)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 24)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Boleto"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(858, 52)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 24)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Reativar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(768, 52)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(84, 24)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Alterar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(678, 52)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(84, 24)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Baixar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(588, 52)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(84, 24)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "Limpar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(498, 52)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(84, 24)
        Me.Button7.TabIndex = 15
        Me.Button7.Text = "Pagos"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(408, 52)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(84, 24)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "Em Aberto"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1157, 516)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(1151, 497)
        Me.DataGridView1.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(1038, 50)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(84, 24)
        Me.Button10.TabIndex = 19
        Me.Button10.Text = "&Sair"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'ComboBloco
        '
        Me.ComboBloco.FormattingEnabled = True
        Me.ComboBloco.Location = New System.Drawing.Point(53, 55)
        Me.ComboBloco.Name = "ComboBloco"
        Me.ComboBloco.Size = New System.Drawing.Size(63, 21)
        Me.ComboBloco.TabIndex = 20
        '
        'ComboUnidade
        '
        Me.ComboUnidade.FormattingEnabled = True
        Me.ComboUnidade.Location = New System.Drawing.Point(175, 55)
        Me.ComboUnidade.Name = "ComboUnidade"
        Me.ComboUnidade.Size = New System.Drawing.Size(61, 21)
        Me.ComboUnidade.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Bloco"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(122, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Unidade"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(242, 52)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(70, 24)
        Me.Button9.TabIndex = 24
        Me.Button9.Text = "Localizar"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(1038, 52)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(84, 24)
        Me.Button11.TabIndex = 19
        Me.Button11.Text = "&Sair"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Financeiro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1210, 597)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboUnidade)
        Me.Controls.Add(Me.ComboBloco)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboCondominios)
        Me.Name = "Financeiro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Financeiro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboCondominios As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Todos As System.Windows.Forms.RadioButton
    Friend WithEvents Dodia As System.Windows.Forms.RadioButton
    Friend WithEvents DataVcto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents ComboBloco As System.Windows.Forms.ComboBox
    Friend WithEvents ComboUnidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
End Class
