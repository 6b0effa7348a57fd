''' <summary>
''' Checks the unit register window. Saving a unit first rejects a CPF that fails the program's
''' check, then stores the accepted CPF as digits only. A later run finds the unit by block and
''' number, and again by picking the resident. A second test confirms that switching condominium
''' reloads the resident list with only that condominium's residents.
''' </summary>
Public Class UnidadesTest
    <Fact>
    Public Sub GravarChecksCpfThenFindsByUnitAndResident()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Ui.Run(Sub()
                   Dim f = Telas.Unidades
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.TxtBloco.Text = "01"
                   f.txtUnidade.Text = "102"
                   f.TxtMorador.Text = "Bruno Lima"
                   f.TxtEndereco.Text = "Rua A, 1"
                   f.TxtCpf.Text = "529.982.247-24"
                   ' This CPF differs from the one accepted below only in its last digit.
                   f.Button1.PerformClick()
                   Assert.Contains("Cpf Inválido.", Mensagens)
                   f.TxtCpf.Text = "529.982.247-25"
                   f.Valor.Text = "350,00"
                   f.Button1.PerformClick()
                   Assert.Contains("Registro Atualizado.", Mensagens)
                   f.Close()
               End Sub)
        Assert.Equal("52998224725", Banco.Valor("select cpf from unidades where empresa='1' and bloco='01' and unidade='102'"))
        Ui.Run(Sub()
                   Dim f = Telas.Unidades
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   f.TxtBloco.Text = "01"
                   f.txtUnidade.Text = "102"
                   ' Button2 looks the saved unit up by block and number, which fills in the
                   ' resident's name.
                   f.Button2.PerformClick()
                   Assert.Equal("Bruno Lima", f.TxtMorador.Text)
                   f.Button4.PerformClick()
                   f.ComboMoradores.SelectedItem = "Bruno Lima"
                   Assert.Equal("102", f.txtUnidade.Text)
                   Assert.Equal("Rua A, 1", f.TxtEndereco.Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub PickingAnotherCondominiumListsOnlyItsResidents()
        Banco.Novo()
        Banco.Condominio("1", "Alfa")
        Banco.Condominio("2", "Beta")
        Banco.Unidade("1", "1", "101", "Ana Souza")
        Banco.Unidade("2", "1", "201", "Bruno Lima")
        Ui.Run(Sub()
                   Dim f = Telas.Unidades
                   f.Show()
                   f.ComboCondominios.SelectedItem = "Alfa"
                   ' Alfa is chosen first so the list already holds its resident. After Beta is
                   ' chosen, only Beta's resident remains in the list.
                   f.ComboCondominios.SelectedItem = "Beta"
                   Assert.Equal({"Bruno Lima"}, f.ComboMoradores.Items.Cast(Of String))
                   f.Close()
               End Sub)
    End Sub
End Class
