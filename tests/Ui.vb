Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test steps on one UI thread, as the program runs, and answers each modal window that opens
''' (MsgBox, ShowDialog) the way a user would, recording its text.
''' </summary>
Public Module Ui
    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>What the user does in the next modal windows that are not message boxes.</summary>
    Public ReadOnly Acoes As New Queue(Of Action(Of Form))
    Private ReadOnly EmUso As New HashSet(Of Form)
    Private ReadOnly Atendidas As New HashSet(Of Form)
    ''' <summary>Answers for the next modal windows; Yes when empty.</summary>
    Public ReadOnly Respostas As New Queue(Of DialogResult)
    Private ReadOnly Fila As New BlockingCollection(Of Action)
    Private ReadOnly Campo As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private Relogio As System.Windows.Forms.Timer
    Private ErroDeEvento As Exception

    Sub New()
        ' xunit's test domain names the test folder without the trailing separator that the
        ' program's App_Path() relies on, as it has when the program is started.
        Dim setup = GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(AppDomain.CurrentDomain)
        If Not setup.ApplicationBase.EndsWith("/") Then setup.ApplicationBase &= "/"
        Dim t As New Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(o, e) ErroDeEvento = e.Exception
                Relogio = New System.Windows.Forms.Timer With {.Interval = 30}
                AddHandler Relogio.Tick, AddressOf Responder
                Relogio.Start()
                For Each acao In Fila.GetConsumingEnumerable()
                    acao()
                Next
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    Private Sub Responder(ByVal sender As Object, ByVal e As EventArgs)
        ' A dialog shown again keeps its last DialogResult under Mono, so the windows already
        ' answered are remembered until they hide.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso Not EmUso.Contains(f) AndAlso Atendidas.Add(f) Then
                Dim aoEsconder As EventHandler = Nothing
                aoEsconder = Sub(o, a)
                                 If f.Visible Then Return
                                 Atendidas.Remove(f)
                                 RemoveHandler f.VisibleChanged, aoEsconder
                             End Sub
                AddHandler f.VisibleChanged, aoEsconder
                Dim caixa = Campo.DeclaringType.IsInstanceOfType(f)
                Mensagens.Add(If(caixa, CStr(Campo.GetValue(f)), f.Text))
                If Not caixa AndAlso Acoes.Count > 0 Then
                    ' Run from the window's own message loop, not inside this tick, so that the
                    ' message boxes it opens are answered too.
                    EmUso.Add(f)
                    Dim acao = Acoes.Dequeue()
                    f.BeginInvoke(New Action(Sub()
                                                 acao(f)
                                                 EmUso.Remove(f)
                                             End Sub))
                Else
                    f.DialogResult = If(Respostas.Count > 0, Respostas.Dequeue(), DialogResult.Yes)
                End If
            End If
        Next
    End Sub

    ''' <summary>Runs the step on the UI thread, letting its windows work, and rethrows its error.</summary>
    Public Sub Run(ByVal passo As Action)
        Dim erro As Exception = Nothing
        Dim feito As New ManualResetEventSlim
        Fila.Add(Sub()
                     Try
                         Mensagens.Clear()
                         ErroDeEvento = Nothing
                         ' Every job runs behind the menu window, whose Load reads the settings.
                         If Global.Administradora.Modulo.arquivoini Is Nothing Then Telas.Administradora.Show()
                         passo()
                         Application.DoEvents()
                         If ErroDeEvento IsNot Nothing Then Throw New Exception("event handler failed", ErroDeEvento)
                     Catch ex As Exception
                         erro = If(ErroDeEvento IsNot Nothing, New Exception("event handler failed", ErroDeEvento), ex)
                         For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                             f.Dispose()
                         Next
                     Finally
                         feito.Set()
                     End Try
                 End Sub)
        If Not feito.Wait(120000) Then Throw New TimeoutException("UI step did not finish; windows so far: " & String.Join(" | ", Mensagens.ToArray()))
        If erro IsNot Nothing Then Throw New Exception("UI step failed", erro)
    End Sub

    ''' <summary>The program's default form instances (My.Forms), as its own code uses them.</summary>
    Friend Function Telas() As Global.Administradora.My.MyProject.MyForms
        Return Global.Administradora.My.MyProject.Forms
    End Function

    ''' <summary>Raises a control's event as the user's action would (OnKeyPress, OnKeyDown, OnDoubleClick).</summary>
    Public Sub Evento(ByVal controle As Control, ByVal metodo As String, ByVal args As EventArgs)
        controle.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(controle, {args})
    End Sub

    ''' <summary>Calls the handlers of a control's event (DoubleClick ...), as the user's action raises it.</summary>
    Public Sub Disparar(ByVal controle As Control, ByVal evento As String, ByVal args As EventArgs)
        Dim chave = GetType(Control).GetField(evento & "Event", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim lista = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(controle), System.ComponentModel.EventHandlerList)
        lista(chave)?.DynamicInvoke(controle, args)
    End Sub

    Public Sub Enter(ByVal controle As Control)
        Evento(controle, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>The grid's data rows as the user sees them, each as text joined by "|".</summary>
    Public Function Linhas(ByVal grade As DataGridView) As List(Of String)
        Return grade.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.FormattedValue))).ToList()
    End Function

    ''' <summary>Financeiro > Todos for Alfa, first slip selected, Boleto: the Calcular window.</summary>
    Public Function AbrirCalcular() As Global.Administradora.Calcular
        Dim f = Telas.Financeiro
        f.Show()
        f.ComboCondominios.SelectedItem = "Alfa"
        f.Dodia.Checked = False
        f.Button1.PerformClick()
        f.DataGridView1.ClearSelection()
        f.DataGridView1.Rows(0).Selected = True
        f.Button2.PerformClick()
        Return Telas.Calcular
    End Function

    ''' <summary>Calcular's Gerar Boleto. The PDF is written; no PDF viewer opens it here, so Gerar
    ''' Boleto stops before enabling the send button, which is enabled as it would be after the viewer.</summary>
    Public Sub GerarBoleto(ByVal c As Global.Administradora.Calcular)
        Try
            c.Button3.PerformClick()
        Catch semVisualizador As ComponentModel.Win32Exception
            c.Button7.Enabled = True
        End Try
    End Sub

    ''' <summary>Cadastro > Unidades for Alfa, the unit found by Localizar, Lançamentos.</summary>
    Public Function AbrirLancamentos(ByVal bloco As String, ByVal unidade As String) As Global.Administradora.Lançamentos
        Dim u = Telas.Unidades
        u.Show()
        u.ComboCondominios.SelectedItem = "Alfa"
        u.TxtBloco.Text = bloco : u.txtUnidade.Text = unidade
        u.Button2.PerformClick()
        u.Button5.PerformClick()
        Return Telas.Lançamentos
    End Function

    Public Function Base() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function
End Module
