<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Boletos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBalancete = New System.Windows.Forms.CheckBox()
        Me.CheckAta = New System.Windows.Forms.CheckBox()
        Me.CheckEdital = New System.Windows.Forms.CheckBox()
        Me.BtnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckBalancete
        '
        Me.CheckBalancete.AutoSize = True
        Me.CheckBalancete.Location = New System.Drawing.Point(20, 20)
        Me.CheckBalancete.Name = "CheckBalancete"
        Me.CheckBalancete.TabIndex = 0
        Me.CheckBalancete.Text = "Anexar Balancete (balancete.pdf)"
        '
        'CheckAta
        '
        Me.CheckAta.AutoSize = True
        Me.CheckAta.Location = New System.Drawing.Point(20, 50)
        Me.CheckAta.Name = "CheckAta"
        Me.CheckAta.TabIndex = 1
        Me.CheckAta.Text = "Anexar Ata (ata.pdf)"
        '
        'CheckEdital
        '
        Me.CheckEdital.AutoSize = True
        Me.CheckEdital.Location = New System.Drawing.Point(20, 80)
        Me.CheckEdital.Name = "CheckEdital"
        Me.CheckEdital.TabIndex = 2
        Me.CheckEdital.Text = "Anexar Edital (Edital.pdf)"
        '
        'BtnSair
        '
        Me.BtnSair.Location = New System.Drawing.Point(190, 115)
        Me.BtnSair.Name = "BtnSair"
        Me.BtnSair.Size = New System.Drawing.Size(75, 25)
        Me.BtnSair.TabIndex = 3
        Me.BtnSair.Text = "Sair"
        '
        'Boletos
        '
        Me.ClientSize = New System.Drawing.Size(280, 155)
        Me.Controls.Add(Me.CheckBalancete)
        Me.Controls.Add(Me.CheckAta)
        Me.Controls.Add(Me.CheckEdital)
        Me.Controls.Add(Me.BtnSair)
        Me.Name = "Boletos"
        Me.Text = "Gerar Boletos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBalancete As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAta As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEdital As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSair As System.Windows.Forms.Button
End Class
