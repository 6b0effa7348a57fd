''' <summary>
''' Prints an address envelope for each unit selected in the ExplorarUnidades grid. DoPrint passes
''' the trimmed first cell of each selected row to Imprimirenvelope. Imprimirenvelope builds a 400
''' by 200 custom-size document, wires Begin_Print, rptEnvelope and End_Print to it, and shows it in
''' a maximized preview. Begin_Print resets paginaAtual when a job starts, and rptEnvelope draws
''' fixed sender and recipient text at set positions.
''' </summary>
Public Class GerarEnvelope
    ''' <summary>
    ''' Page counter, set back to 1 by Begin_Print at the start of every print job.
    ''' </summary>
    Private paginaAtual As Integer = 1

    Public Sub DoPrint()
        Dim unidadeSelecionada As String
        Dim linha
        ' An empty grid gets a critical message and an early return, before any row is read.
        If ExplorarUnidades.DataGridView1.RowCount = 0 Then
            MsgBox("Favor Selecionar Notas Fiscais.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'seleciona apertmento desejado
        For Each linha In ExplorarUnidades.DataGridView1.Rows
            ' Only selected rows are printed, in grid order. If the grid has rows but none are
            ' selected, the loop ends silently.
            If linha.selected = True Then

                unidadeSelecionada = Trim(ExplorarUnidades.DataGridView1.Rows(linha.index).Cells(0).Value.ToString)


                ' Lets the form repaint before the next modal preview opens.
                Application.DoEvents()

                ' Blocks until the preview is closed, so several selected units are previewed one
                ' after another.
                Imprimirenvelope(unidadeSelecionada)
            End If
        Next 'imprime de cada unidades selecionada

    End Sub
    Sub Imprimirenvelope(ByVal Unidade As String)

        Dim printDoc As New Printing.PrintDocument()
        ' PaperSize takes hundredths of an inch, so 400 by 200 is a 4 by 2 inch envelope.
        Dim paper As New Printing.PaperSize("Custom Paper Size", 400, 200)

        printDoc.DefaultPageSettings.PaperSize = paper
        ' The handlers belong to this new document only, and it is disposed at the end of the
        ' call.
        AddHandler printDoc.BeginPrint, AddressOf Me.Begin_Print
        AddHandler printDoc.PrintPage, AddressOf rptEnvelope
        AddHandler printDoc.EndPrint, AddressOf Me.End_Print

        Dim printPreviewDialog As New PrintPreviewDialog

        Try
            With printPreviewDialog
                .Document = printDoc
                .WindowState = FormWindowState.Maximized
                .PrintPreviewControl.Zoom = 1.0
                .Text = ""

                .ShowDialog()
            End With
            ' The preview's own print button prints; closing the preview prints nothing more.
            If printPreviewDialog.DialogResult = DialogResult.OK Then printDoc.Print()

        Catch ex As Exception
            MsgBox("Erro Durante Impressão do Envelope. " & Err.Description, MsgBoxStyle.Critical)
        End Try
        ' Runs after the Try block whether or not an exception was caught.
        printPreviewDialog.Dispose()
        printDoc.Dispose()

    End Sub

    ''' <summary>
    ''' Has no parameters; Visual Basic's relaxed delegates still let it handle BeginPrint.
    ''' </summary>
    Public Sub Begin_Print()
        paginaAtual = 1
    End Sub

    Public Sub End_Print()
        'Finaliza o Processo de Impressão    
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub 'PrintDocument1_BeginPrint


    ''' <summary>
    ''' HasMorePages is never set, so each job prints one page. The margin values are computed, but
    ''' all text is placed at fixed coordinates.
    ''' </summary>
    Public Sub rptEnvelope(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom

        Dim centeredStringFormat As New StringFormat(StringFormat.GenericDefault)
        centeredStringFormat.Alignment = StringAlignment.Center

        Dim nearstringFormat As New StringFormat(StringFormat.GenericDefault)
        nearstringFormat.Alignment = StringAlignment.Near

        Dim farstringFormat As New StringFormat(StringFormat.GenericDefault)
        farstringFormat.Alignment = StringAlignment.Far

        Dim black_border As New Pen(Color.Black, 1)

        Dim font As New Drawing.Font("Calibri", 10)
        Dim fontMaiorNegrito As New Drawing.Font("Arial", 10, FontStyle.Bold)
        Dim ft_negrito10 As New Drawing.Font("Arial", 10, FontStyle.Bold)
        Dim ft_Normal10 As New Drawing.Font("Arial", 10)

        Dim ft_serialFone As New Drawing.Font("Arial", 10)

        Dim font6 As New Drawing.Font("Lucida Sans Unicode", 10)
        Dim ft_DadosClientes As New Drawing.Font("Lucida Sans Unicode", 10)

        Dim fontQuadroNome As New Drawing.Font("Segoe UI Semibold", 10, FontStyle.Bold)

        Dim tracejado As String
        tracejado = "--------------------------------------------"
        Dim proxPagina As String
        proxPagina = "____________________________________________________________________"


        ' The sender block sits at the top left, on y 5 and y 20.
        e.Graphics.DrawString("EMPRESA EXEMPLO", font, Brushes.Black, 1, 5, nearstringFormat)
        e.Graphics.DrawString("Endereço da Administradora", font, Brushes.Black, 1, 1 + 19, nearstringFormat)



        e.Graphics.DrawString("Nome Morador ", font, Brushes.Black, 150, 90, nearstringFormat)
        e.Graphics.DrawString("Endereço Morador", font, Brushes.Black, 150, 100, nearstringFormat)
        e.Graphics.DrawString("Cidade", font, Brushes.Black, 150, 110, nearstringFormat)
        e.Graphics.DrawString("Cep Estado", font, Brushes.Black, 150, 120, nearstringFormat)


    End Sub
End Class
