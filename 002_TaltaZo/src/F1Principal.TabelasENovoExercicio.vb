' Partial piece of the main form that fills two lookup tables with fixed rows and handles the "new
' exercise" and "open exercise" menu commands. Both table builders clear their table before adding
' rows, so each call rebuilds the table instead of appending to it. The new-exercise path depends
' on form-level state: ArqSelec holds the sentinel "nenhum" when no exercise is open. If an
' exercise is open, the user must agree to close it, which saves it, resets that state and the
' labels, clears every table, and only then shows F2Novo.
Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds tbObjeMF as a catalogue of three-column rows (prefix, category, name) and records
    ''' the final row count in iCnObjet.
    ''' </summary>
    Private Sub RENOVA_TABELA_DE_OBJETOS_MERCADO_FUTURO()

        ''DDI = Prefixo 
        ''Objeto = Categoria 
        ''Contrato Futuro de Taxa entre Real e IGP-M Divulgada pela Fundação Getúlio Vargas = Nome 

        tbObjeMF.Clear()
        ' First block: 63 rows, all with category "Objeto". No prefix repeats inside this block.
        tbObjeMF.Rows.Add(New Object() {"OZ1", "Objeto", "Contrato Futuro de Ouro"})
        tbObjeMF.Rows.Add(New Object() {"WIN", "Objeto", "Contrato Futuro Mini de Índice Ibovespa"})
        tbObjeMF.Rows.Add(New Object() {"DOL", "Objeto", "Contrato Futuro de Dólar Americano Comercial"})
        tbObjeMF.Rows.Add(New Object() {"WDO", "Objeto", "Contrato Futuro Mini de Dólar Americano Comercial"})
        tbObjeMF.Rows.Add(New Object() {"BGI", "Objeto", "Contrato Futuro de Boi Gordo com Liquidação Financeira"})
        tbObjeMF.Rows.Add(New Object() {"ICF", "Objeto", "Contrato Futuro de Café Arábica"})
        tbObjeMF.Rows.Add(New Object() {"CCM", "Objeto", "Contrato Futuro de Milho com Liquidação Financeira"})
        tbObjeMF.Rows.Add(New Object() {"ISU", "Objeto", "Contrato Futuro de Açúcar Cristal Especial"})
        tbObjeMF.Rows.Add(New Object() {"IND", "Objeto", "Contrato Futuro de Índice Ibovespa"})
        tbObjeMF.Rows.Add(New Object() {"BRI", "Objeto", "Contrato Futuro de Índice Brasil-50"})
        tbObjeMF.Rows.Add(New Object() {"WBG", "Objeto", "Contrato Futuro Mini de Boi Gordo"})
        tbObjeMF.Rows.Add(New Object() {"WCF", "Objeto", "Contrato Futuro Mini de Café Arábica"})
        tbObjeMF.Rows.Add(New Object() {"WEU", "Objeto", "Contrato Futuro Mini de Euro"})
        tbObjeMF.Rows.Add(New Object() {"ETN", "Objeto", "Contrato Futuro de Etanol Denominado em Dólar Americano"})
        tbObjeMF.Rows.Add(New Object() {"ETH", "Objeto", "Contrato Futuro de Etanol Hidratado com Liquidação Financeira"})
        tbObjeMF.Rows.Add(New Object() {"CTM", "Objeto", "Contrato Futuro de Base de Preço de Milho / Triângulo Mineiro (MG)"})
        tbObjeMF.Rows.Add(New Object() {"COP", "Objeto", "Contrato Futuro de Base de Preço de Milho / Cascavel (PR)"})
        tbObjeMF.Rows.Add(New Object() {"CVR", "Objeto", "Contrato Futuro de Base de Preço de Milho / Rio Verde (GO)"})
        tbObjeMF.Rows.Add(New Object() {"CPG", "Objeto", "Contrato Futuro de Base de Preço de Milho / Paranaguá (PR)"})
        tbObjeMF.Rows.Add(New Object() {"SFI", "Objeto", "Contrato Futuro de Soja com Liquidação Financeira"})
        tbObjeMF.Rows.Add(New Object() {"IGM", "Objeto", "Contrato Futuro de Índice Geral de Preços do Mercado"})
        tbObjeMF.Rows.Add(New Object() {"IAP", "Objeto", "Contrato Futuro de Índice Nacional de Preços ao Consumidor Amplo"})
        tbObjeMF.Rows.Add(New Object() {"JSE", "Objeto", "Contrato Futuro BVMF do Índice FTSE/JSE Top 40"})
        tbObjeMF.Rows.Add(New Object() {"HSI", "Objeto", "Contrato Futuro BVMF do Índice Hang Seng"})
        tbObjeMF.Rows.Add(New Object() {"MIX", "Objeto", "Contrato Futuro BVMF do Índice MICEX-RTS"})
        tbObjeMF.Rows.Add(New Object() {"BSE", "Objeto", "Contrato Futuro BVMF do Índice SENSEX-BSE"})
        tbObjeMF.Rows.Add(New Object() {"ISP", "Objeto", "Contrato Futuro BVMF do Índice S&P 500"})
        tbObjeMF.Rows.Add(New Object() {"DDI", "Objeto", "Contrato Futuro de Cupom Cambial"})
        tbObjeMF.Rows.Add(New Object() {"DDM", "Objeto", "Contrato Futuro de Cupom de IGP-M"})
        tbObjeMF.Rows.Add(New Object() {"DAP", "Objeto", "Contrato Futuro de Cupom de IPCA"})
        tbObjeMF.Rows.Add(New Object() {"DI1", "Objeto", "Contrato Futuro de Taxa Média de Depósitos Interbancários de 1 Dia"})
        tbObjeMF.Rows.Add(New Object() {"DIL", "Objeto", "Contrato Futuro de Taxa Média de Depósitos Interbancários de Longo Prazo"})
        tbObjeMF.Rows.Add(New Object() {"SCC", "Objeto", "Contrato de Swap Cambial com Ajuste Periódico"})
        tbObjeMF.Rows.Add(New Object() {"A18", "Objeto", "Contrato Futuro de A-Bond"})
        tbObjeMF.Rows.Add(New Object() {"BC3", "Objeto", "Contrato Futuro de Swap de Crédito de 3 Anos da Dívida Soberana do Brasil"})
        tbObjeMF.Rows.Add(New Object() {"BC5", "Objeto", "Contrato Futuro de Swap de Crédito de 5 Anos da Dívida Soberana do Brasil"})
        tbObjeMF.Rows.Add(New Object() {"BC7", "Objeto", "Contrato Futuro de Swap de Crédito de 7 Anos da Dívida Soberana do Brasil"})
        tbObjeMF.Rows.Add(New Object() {"B13", "Objeto", "Contrato Futuro de Global Bond Due 2013"})
        tbObjeMF.Rows.Add(New Object() {"B14", "Objeto", "Contrato Futuro de Global Bond Due 2014"})
        tbObjeMF.Rows.Add(New Object() {"B15", "Objeto", "Contrato Futuro de Global Bond Due 2015"})
        tbObjeMF.Rows.Add(New Object() {"B19", "Objeto", "Contrato Futuro de Global Bond Due 2019"})
        tbObjeMF.Rows.Add(New Object() {"B20", "Objeto", "Contrato Futuro de Global Bond Due 2020"})
        tbObjeMF.Rows.Add(New Object() {"B24", "Objeto", "Contrato Futuro de Global Bond Due 2024"})
        tbObjeMF.Rows.Add(New Object() {"B25", "Objeto", "Contrato Futuro de Global Bond Due 2025"})
        tbObjeMF.Rows.Add(New Object() {"B27", "Objeto", "Contrato Futuro de Global Bond Due 2027"})
        tbObjeMF.Rows.Add(New Object() {"B30", "Objeto", "Contrato Futuro de Global Bond Due 2030"})
        tbObjeMF.Rows.Add(New Object() {"B34", "Objeto", "Contrato Futuro de Global Bond Due 2034"})
        tbObjeMF.Rows.Add(New Object() {"B37", "Objeto", "Contrato Futuro de Global Bond Due 2037"})
        tbObjeMF.Rows.Add(New Object() {"B40", "Objeto", "Contrato Futuro de Global Bond Due 2040"})
        tbObjeMF.Rows.Add(New Object() {"T10", "Objeto", "Contrato Futuro de US Treasury Note de 10 Anos"})
        tbObjeMF.Rows.Add(New Object() {"AUD", "Objeto", "Contrato Futuro de Dólar Australiano"})
        tbObjeMF.Rows.Add(New Object() {"CAD", "Objeto", "Contrato Futuro de Dólar Canadense"})
        tbObjeMF.Rows.Add(New Object() {"NZD", "Objeto", "Contrato Futuro de Dólar Neozelandês"})
        ' EBR and the next row, EUR, have the same name text, so the name column cannot identify a
        ' row; use the prefix.
        tbObjeMF.Rows.Add(New Object() {"EBR", "Objeto", "Contrato Futuro de Euro"})
        tbObjeMF.Rows.Add(New Object() {"EUR", "Objeto", "Contrato Futuro de Euro"})
        tbObjeMF.Rows.Add(New Object() {"CHF", "Objeto", "Contrato Futuro de Franco Suíço"})
        tbObjeMF.Rows.Add(New Object() {"JPY", "Objeto", "Contrato Futuro de Iene"})
        tbObjeMF.Rows.Add(New Object() {"CNY", "Objeto", "Contrato Futuro de Iuan"})
        tbObjeMF.Rows.Add(New Object() {"GBP", "Objeto", "Contrato Futuro de Libra Esterlina"})
        tbObjeMF.Rows.Add(New Object() {"TRY", "Objeto", "Contrato Futuro de Lira Turca"})
        tbObjeMF.Rows.Add(New Object() {"CLP", "Objeto", "Contrato Futuro de Peso Chileno"})
        tbObjeMF.Rows.Add(New Object() {"MXN", "Objeto", "Contrato Futuro de Peso Mexicano"})
        tbObjeMF.Rows.Add(New Object() {"ZAR", "Objeto", "Contrato Futuro de Rande Sul-africano"})

        ' Second block: 20 rows with category "Opcao". The prefixes BGI, CCM, ICF and DOL also
        ' appear in the "Objeto" block, so a search by prefix alone matches two rows. Prefix plus
        ' category is unique across the whole table.
        tbObjeMF.Rows.Add(New Object() {"BGI", "Opcao", "Opção sobre Futuro de Boi Gordo"})
        tbObjeMF.Rows.Add(New Object() {"CNI", "Opcao", "Opção sobre Futuro de Milho - entrega física"})
        tbObjeMF.Rows.Add(New Object() {"CCM", "Opcao", "Opção sobre Futuro de Milho - liquidação financeira"})
        tbObjeMF.Rows.Add(New Object() {"ICF", "Opcao", "Opção sobre Futuro de Café Arábica"})
        tbObjeMF.Rows.Add(New Object() {"SOJ", "Opcao", "Opção sobre Futuro de Soja"})
        tbObjeMF.Rows.Add(New Object() {"DOL", "Opcao", "Opção sobre Dólar Comercial"})
        tbObjeMF.Rows.Add(New Object() {"DLA", "Opcao", "Opção sobre Dólar com Ajuste"})
        tbObjeMF.Rows.Add(New Object() {"D11", "Opcao", "Opção sobre DI de 1 dia tipo 1"})
        tbObjeMF.Rows.Add(New Object() {"D12", "Opcao", "Opção sobre DI de 1 dia tipo 2"})
        tbObjeMF.Rows.Add(New Object() {"D13", "Opcao", "Opção sobre DI de 1 dia tipo 3"})
        tbObjeMF.Rows.Add(New Object() {"D14", "Opcao", "Opção sobre DI de 1 dia tipo 4"})
        tbObjeMF.Rows.Add(New Object() {"INE", "Opcao", "Opção sobre Futuro do Ibovespa"})
        ' Name text is stored exactly as written here; any code that compares against it must use
        ' the same spelling.
        tbObjeMF.Rows.Add(New Object() {"IDI", "Opcao", "Opção sobre nãp sei"})
        tbObjeMF.Rows.Add(New Object() {"VTC", "Opcao", "Volatilidade de Dólar"})
        tbObjeMF.Rows.Add(New Object() {"VF1", "Opcao", "Volatilidade de Juros Tipo 1"})
        tbObjeMF.Rows.Add(New Object() {"VF2", "Opcao", "Volatilidade de Juros Tipo 2"})
        tbObjeMF.Rows.Add(New Object() {"VF3", "Opcao", "Volatilidade de Juros Tipo 3"})
        tbObjeMF.Rows.Add(New Object() {"VF4", "Opcao", "Volatilidade de Juros Tipo 4"})
        tbObjeMF.Rows.Add(New Object() {"VID", "Opcao", "Volatilidade Índice IDI"})
        tbObjeMF.Rows.Add(New Object() {"VOE", "Opcao", "Volatilidade Ibovespa"})

        ' Must stay after the last Rows.Add. With the rows shown this gives 63 + 20 = 83; adding a
        ' row below this line would leave the count one short.
        iCnObjet = tbObjeMF.Rows.Count

    End Sub

    ''' <summary>
    ''' Rebuilds tbLetras with twelve rows. Each row is keyed by a two-digit string and carries
    ''' three single letters.
    ''' </summary>
    Private Sub RENOVA_TABELA_LETRAS()
        ' Cleared first so that repeated calls do not duplicate the twelve rows.
        tbLetras.Clear()
        ' The first column is a zero-padded string ("01" to "12"), not a number, so lookups must
        ' compare it as text. Column three runs A to L and column four runs M to X in row order.
        ' Column two skips letters. It also shares M, N, Q, U, V and X with column four, so
        ' finding a row by letter needs the column as well. For example, "U" is in column two and
        ' column four of row "09".
        tbLetras.Rows.Add(New Object() {"01", "F", "A", "M"})
        tbLetras.Rows.Add(New Object() {"02", "G", "B", "N"})
        tbLetras.Rows.Add(New Object() {"03", "H", "C", "O"})
        tbLetras.Rows.Add(New Object() {"04", "J", "D", "P"})
        tbLetras.Rows.Add(New Object() {"05", "K", "E", "Q"})
        tbLetras.Rows.Add(New Object() {"06", "M", "F", "R"})
        tbLetras.Rows.Add(New Object() {"07", "N", "G", "S"})
        tbLetras.Rows.Add(New Object() {"08", "Q", "H", "T"})
        tbLetras.Rows.Add(New Object() {"09", "U", "I", "U"})
        tbLetras.Rows.Add(New Object() {"10", "V", "J", "V"})
        tbLetras.Rows.Add(New Object() {"11", "X", "K", "W"})
        tbLetras.Rows.Add(New Object() {"12", "Z", "L", "X"})

    End Sub

    ''' <summary>
    ''' Thin menu handler; all the logic is in NOVO_EXERCICIO.
    ''' </summary>
    Private Sub NovoExerc_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NovoExerc_ToolStripMenuItem.Click
        NOVO_EXERCICIO()
    End Sub

    ''' <summary>
    ''' Lets only one exercise be open at a time. It goes straight to F2Novo when none is open, and
    ''' otherwise asks to close the current one first.
    ''' </summary>
    Private Sub NOVO_EXERCICIO()
        ' "nenhum" is the sentinel for no open exercise; it is assigned again during the reset
        ' below.
        If ArqSelec = "nenhum" Then
            F2Novo.Show()
        Else
            Dim dlgres As DialogResult
            ' Yes is the default button, so pressing Enter accepts the close.
            dlgres = MessageBox.Show("É preciso fechar o Exercício que está aberto antes de abrir outro. " & _
            vbCrLf & vbCrLf & "Você quer FECHAR o Exercício que está aberto?  ", "Há um Exercício aberto", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Answering No leaves everything as it was: the open exercise stays open and F2Novo is
            ' not shown.
            If dlgres = Windows.Forms.DialogResult.Yes Then
                ' Saves while ArqSelec and sArqSXml still hold the open exercise's values, before
                ' the reset below replaces them with the sentinel.
                WRITE_XML_NO_ARQUIVO()
                ' Resets file names, year and investor together, then updates both status labels
                ' and shows LbAbraUm. The UI then matches the state that the first branch of
                ' NOVO_EXERCICIO checks.
                ArqSelec = "nenhum"

                sArqSXml = "nenhum"
                AnoExerc = ""
                Investidor = ""
                Me.ToolStripLabel5.Text = "Exercício aberto:  nenhum"
                Me.Lb_Ex_Aberto.Text = "Exercício aberto:  nenhum"
                Me.LbAbraUm.Visible = True
                ' Tables are cleared after the save, so the saved data is written before it is
                ' discarded.
                LIMPAR_TODAS_AS_TABELAS()
                ' Reached only after a full close, so the new-exercise form never opens on top of
                ' an open exercise.
                F2Novo.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Menu handler for opening an exercise; it only delegates to ABRIR_EXERCICIO. Unlike
    ''' NOVO_EXERCICIO, it does not check ArqSelec first.
    ''' </summary>
    Private Sub Abrir_ToolStripMenutem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Abrir_ToolStripMenutem2.Click
        ABRIR_EXERCICIO()
    End Sub

End Class
