Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Management

''' <summary>
''' Holds the program's shared state and the routines that check, tally, stamp, import and save an
''' exercise; the state is two DataSets of named DataTables plus global counters and strings.
''' CRIA_TABELAS has to run first: it attaches each table to ds or ds2 and fixes the column order
''' that every Item(n) access depends on. Operation rows (tbOper2) and note rows (tbNotas2,
''' tbNotaFu) feed VER_REGISTROS_LANCADOS, which builds the tbRegist/tbReClon summary that
''' APURACAO_DA_CARTEIRA and DERC_SO_RASU then check. Positions move through the sM* staging fields
''' into tbItemAt by way of ALIMENTAR_TABELA_tbItemAti. Saving goes through ds.WriteXml to
''' strFilename, guarded by WRITE_XML_NO_ARQUIVO everywhere except ORDENAR_TABELA_ITENS_ATIVOS.
''' </summary>
Module Module1
    ''' <summary>
    ''' Only tables added to ds are written when WRITE_XML_NO_ARQUIVO or ORDENAR_TABELA_ITENS_ATIVOS
    ''' saves to strFilename, so a table's rows reach the exercise file only if CRIA_TABELAS placed
    ''' the table here.
    ''' </summary>
    Public ds As New DataSet("BC_DtSet")
    ''' <summary>
    ''' Second dataset for the tables CRIA_TABELAS attaches to it: tbAAA2, tbOpAcao, tbObjeMF,
    ''' tbLetras, tbTCs, the tb2 pair and the tbEsq tables. No routine in this module writes it to a
    ''' file or clears its tables.
    ''' </summary>
    Public ds2 As New DataSet("BC_DtSet2")
    Public dr As DataRow
    ''' <summary>
    ''' One shared instance serves the whole module. Its DK, DK2, KR1, KR2 and KR3 calls take and
    ''' return the values kept in column 4 of note rows and column 12 of operation rows, and the
    ''' tallies below branch on their results.
    ''' </summary>
    Public BCcl As New BCcomplement.Class1
    Public sPath As String = ""
    Public aCodCorr As String = ""
    Public tbAAA As New DataTable("tbAAA")
    Public tbAAA2 As New DataTable("tbAAA2")
    Public tbOpAcao As New DataTable("tbOpAcao")
    Public tbObjeMF As New DataTable("tbObjeMF")
    Public tbLetras As New DataTable("tbLetras")
    Public tbCorFut As New DataTable("tbCorFut")
    Public tbCentss As New DataTable("tbCentss")
    Public tbOdidep As New DataTable("tbOdidep")
    Public tbMovNet As New DataTable("tbMovNet")
    Public tbSalNet As New DataTable("tbSalNet")
    Public tbLembre As New DataTable("tbLembre")
    Public tbLido As New DataTable("tbLido")
    Public tbNoFoPr As New DataTable("tbNoFoPr")
    Public tbEsqNFP As New DataTable("tbEsqNFP")
    Public tbEsqNPr As New DataTable("tbEsqNPr")
    Public tbEsqFec As New DataTable("tbEsqFec")
    Public tbEsqFUT As New DataTable("tbEsqFUT")
    Public tbDtExer As New DataTable("tbDtExer")
    Public tbDGrDes As New DataTable("tbDGrDes")
    Public tbDesMes As New DataTable("tbDesMes")
    Public tbDividR As New DataTable("tbDividR")
    Public tbJurosR As New DataTable("tbJurosR")
    Public tbAluguR As New DataTable("tbAluguR")
    Public tbExtrat As New DataTable("tbExtrat")
    Public tbCorret As New DataTable("tbCorret")
    Public tbDGrid2 As New DataTable("tbDGrid2")
    Public tbDG2Clo As New DataTable("tbDG2Clo")
    Public tbDGFClo As New DataTable("tbDGFClo")
    ''' <summary>
    ''' One row per non-futures note: column 0 is the note number, column 4 holds a value set
    ''' through BCcl, and column 22 is the note's declared number of operations, which is compared
    ''' with the operation rows actually found in tbOper2.
    ''' </summary>
    Public tbNotas2 As New DataTable("tbNotas2")
    ''' <summary>
    ''' One row per operation: column 0 links to the note number, column 2 is the market, column 7
    ''' the operation value and column 12 a value set through BCcl. Rows of one note are expected to
    ''' sit next to each other, because the tallies group consecutive rows.
    ''' </summary>
    Public tbOper2 As New DataTable("tbOper2")
    Public tbDGriFu As New DataTable("tbDGriFu")
    ''' <summary>
    ''' Futures notes, in the same role as tbNotas2. Here the declared operation count is column 20
    ''' and the BCcl value is column 4.
    ''' </summary>
    Public tbNotaFu As New DataTable("tbNotaFu")
    ''' <summary>
    ''' Running position per market and item, maintained by ALIMENTAR_TABELA_tbItemAti. Column 3 is
    ''' a formatted quantity. Column 4 is a status word: "comprado", "vendido" or "x", or, for TERMO
    ''' rows, "aberto", "encerrado" or "Erro - vendido".
    ''' </summary>
    Public tbItemAt As New DataTable("tbItemAt")
    ''' <summary>
    ''' Ten-row summary rebuilt by VER_REGISTROS_LANCADOS. Rows 0 to 4 hold values passed through
    ''' BCcl.KR1, and rows 5 to 9 hold plain pending counts; APURACAO_DA_CARTEIRA reads row 4,
    ''' column 1.
    ''' </summary>
    Public tbRegist As New DataTable("tbRegist")
    Public tbLPrejI As New DataTable("tbLPrejI")
    Public tbLPrejF As New DataTable("tbLPrejF")
    Public tbNoAdeq As New DataTable("tbNoAdeq")
    Public tbPosIni As New DataTable("tbPosIni")
    Public tbPosFin As New DataTable("tbPosFin")
    Public tbIRPago As New DataTable("tbIRPago")
    Public tbIRRFon As New DataTable("tbIRRFon")
    Public tbIR_Mes As New DataTable("tbIR_Mes")
    Public tbGIsent As New DataTable("tbGIsent")
    Public tbResulC As New DataTable("tbResulC")
    Public tbResulD As New DataTable("tbResulD")
    Public tbResuSF As New DataTable("tbResuSF")
    Public tbIDevid As New DataTable("tbIDevid")
    Public tbCartei As New DataTable("tbCartei")
    ''' <summary>
    ''' Item names in column 0. A sold cash-market item listed here is not counted as a pending
    ''' item.
    ''' </summary>
    Public tbAlugad As New DataTable("tbAlugad")
    Public tbRealiz As New DataTable("tbRealiz")
    Public tbReali2 As New DataTable("tbReali2")
    Public tbRealSi As New DataTable("tbRealSi")
    Public tbFIIFun As New DataTable("tbFIIFun")
    Public tbDesemp As New DataTable("tbDesemp")
    ''' <summary>
    ''' Scratch per-note tally whose columns are the note, the operations declared on the note and
    ''' the operations counted in tbOper2. It is refilled on each VER_REGISTROS_LANCADOS call.
    ''' </summary>
    Public tbVER_RL As New DataTable("tbVER_RL")
    Public tbDayTra As New DataTable("tbDayTra")
    ''' <summary>
    ''' Notes whose first grouped operation row read as mode "0" in the last tally.
    ''' </summary>
    Public tbNConva As New DataTable("tbNConva")
    ''' <summary>
    ''' Note numbers that DERC_SO_RASU stamps; it clears this table only on success.
    ''' </summary>
    Public tbNtVerm As New DataTable("tbNtVerm")
    Public tbTaxas As New DataTable("tbTaxas")
    Public tb1Ilepa As New DataTable("tb1Ilepa")
    Public tb1Odide As New DataTable("tb1Odide")
    Public tbTCs As New DataTable("tbTCs")
    Public tb2Ilepa As New DataTable("tb2Ilepa")
    Public tb2Odide As New DataTable("tb2Odide")
    Public tbAjuste As New DataTable("tbAjuste")
    ''' <summary>
    ''' tbOpConv, tbNtConv and tbFuConv hold the rows DERC_SO_RASU restores into tbOper2, tbNotas2
    ''' and tbNotaFu when it fails. They must therefore hold copies taken before that call.
    ''' </summary>
    Public tbOpConv As New DataTable("tbOpConv")
    Public tbNtConv As New DataTable("tbNtConv")
    Public tbFuConv As New DataTable("tbFuConv")
    Public tbOpeClo As New DataTable("tbOpeClo")
    Public tbNt2Clo As New DataTable("tbNt2Clo")
    Public tbNFuClo As New DataTable("tbNFuClo")
    Public tbDClone As New DataTable("tbDClone")
    Public tbPIClon As New DataTable("tbPIClon")
    Public tbPFClon As New DataTable("tbPFClon")
    Public tbAClone As New DataTable("tbAClone")
    Public tbDGClon As New DataTable("tbDGClon")
    Public tbReClon As New DataTable("tbReClon")
    Public tbUsClon As New DataTable("tbUsClon")
    Public tbSintCl As New DataTable("tbSintCl")
    Public tbLidoCl As New DataTable("tbLidoCl")
    Public tbCloneQ As New DataTable("tbCloneQ")
    Public iXX, iYY As Integer
    ''' <summary>
    ''' sDtLimit must parse as a date, because VER_REGISTROS_LANCADOS compares each maturity with
    ''' CDate(sDtLimit).
    ''' </summary>
    Public sDtHoje, sAnoHoje, sDtLimit, sDtUltOp As String
    Public sProcurM As String
    ''' <summary>
    ''' APURACAO_DA_CARTEIRA sets iSelect to 3 just before showing the results form.
    ''' </summary>
    Public iSelect, iAnterio, iFaltam As Integer
    Public iCnObjet As Integer
    ''' <summary>
    ''' iPosIA is the tbItemAt row found by the last PROCURAR_NA_TABELA_tbItemAt that returned
    ''' "sim". After a "nao" result it still points at an older row.
    ''' </summary>
    Public iCnOpA, iCnNAdeq, iCntPI, iCntPosF, iCntIA, iPosIA As Integer
    ''' <summary>
    ''' These counts are copied from row counts by VER_REGISTROS_LANCADOS, and
    ''' DIFERENCIAR_AS_NOTAS_COM_NUMEROS_REPETIDOS and DERC_SO_RASU reuse them. They are only valid
    ''' while the tables are unchanged since that call.
    ''' </summary>
    Public iCntNt2, iCntNtFu, iCntOp As Integer
    Public iCntMax, iCntPreI, iCntPreF, iCntDesp As Integer
    Public iCntResC, iCntResD, iCntIDev, iCntCart, iCntReal, iCntReSi As Integer
    Public iCntRea2 As Integer
    Public iCnNConv As Integer
    Public LCntMov As Long
    Public sSete1, sSete2 As String
    Public iTenta As Integer
    Public sDev As String

    ''' <summary>
    ''' sNotasVi is the ";"-joined list of flagged notes (mode 2 or higher, plus the mode "2"
    ''' operation notes). sNotasDe lists the mode "0" notes.
    ''' </summary>
    Public sNotasVi, sNotasDe As String

    ''' <summary>
    ''' Staging inputs for ALIMENTAR_TABELA_tbItemAti: market, maturity, item, signed quantity,
    ''' position letter and trade date. Callers set all six before each call, and that routine
    ''' resets them to empty at its end.
    ''' </summary>
    Public sMMer, sMDtV, sMIte, sMQtd, sMPos, sMDtP As String

    Public sOndeVai As String = "A"
    ''' <summary>
    ''' sDtPregao receives the normalized dd/MM/yyyy date only when VERIFICAR_DATA accepts it.
    ''' </summary>
    Public sDtPregao, sCaVista, sVaVista, sCOpcao, sVOpcao, sCTermo, sCFuturo, sVFuturo, sCdeFII As String
    Public ArqSelAn As String = ""
    Public AnoExeAn As String = ""
    Public sQlqCois As String = ""
    Public sMsgDayT As String = "sim"
    Public sMsgDay2 As String = "sim"
    Public sDtAgora As String
    Public sSoNumer, strSH As String
    Public Mod10 As Long
    Public str3, str15, str32, str10, str27, str22 As String
    Public sRetVaz1, sRetVaz3 As String
    Public strDtDoCod, CodData As String
    Public Dir6 As String
    Public sBanco As String
    Public sCompraBonus, AnoExerc, sApelido, sSerHD, sEmail1 As String
    Public Investidor, sNumOdid, sPessoa, sStatExe As String
    Public sOper(12), sM(12), sIC(22) As String
    ''' <summary>
    ''' iQ(0) to iQ(2) accumulate per mode digit in VER_REGISTROS_LANCADOS. iQ(0) = 0 decides sDev
    ''' in the unflagged case and is the success test of DERC_SO_RASU.
    ''' </summary>
    Public iQ(2) As Integer
    Public TBoxVrTOpd As String = ""
    Public TBoxVrOp As String = ""
    Public iCntArVi As Integer

    Public iVai, iVaiTudo As Integer
    Public sMostIMP As String = "sim"

    Public sA15 As String = "1234567890123"

    Public sDP As String = ""
    Public sNoAtual As String = ""
    Public strQtCred As String = "0"
    Public iCNtVerm As Integer
    Public iCntOdi As Integer
    Public iCn1Odid, iCn2Odid As Integer

    ''' <summary>
    ''' Twenty-four dd/MM/yyyy dates filled by DEFINE_VALORES_sDExe23: indexes 0 to 11 cover the
    ''' months of AnoExerc and 12 to 23 the months of the following year.
    ''' </summary>
    Public sDExe(23) As String

    ''' <summary>
    ''' Labels for tbRegist rows 0 to 4. VER_REGISTROS_LANCADOS passes them through KR1 for tbRegist
    ''' and copies them plain into tbReClon.
    ''' </summary>
    Public sLinhaC1(4) As String
    Public sCrAtualizado As String = "nao"
    Public sMostBtn As String = ""
    ''' <summary>
    ''' "nenhum" is the value APURACAO_DA_CARTEIRA tests to detect that no exercise is open.
    ''' ArqSelec is also the file name that COPIAR_ARQUIVO copies.
    ''' </summary>
    Public ArqSelec As String = "nenhum"
    ''' <summary>
    ''' Filled by DEFINE_LETRAS_OPCOES, twelve letters per array.
    ''' </summary>
    Public sLetraC(11), sLetraV(11) As String
    Public sCorrige As String = "nao"
    Public sNSessao As String = "1"
    Public sUPedido As String = "00001"
    Public sNowUlt As String = "20100425hhmmss"
    Public sSelTipo, sVersao As String
    Public sAceitou As String = "nao"

    ''' <summary>
    ''' strFilename is the full path written by ds.WriteXml. strFilenameAnt is the previous year's
    ''' file, read by the two import functions.
    ''' </summary>
    Public strFilename, strFilenameAnt As String
    ''' <summary>
    ''' Passed through KR1 into column 1 of tbRegist row 0.
    ''' </summary>
    Public sArqSXml As String = "nenhum"
    Public sPenDriv As String = ""

    ''' <summary>
    ''' Saves ds to strFilename only when tbDtExer and tbCentss both have rows. Otherwise it shows
    ''' error 21 and asks the application to exit, so this route never writes a dataset with those
    ''' two tables empty.
    ''' </summary>
    Public Sub WRITE_XML_NO_ARQUIVO()
        If tbDtExer.Rows.Count > 0 And tbCentss.Rows.Count > 0 Then
            ds.WriteXml(strFilename)
        Else
            MsgBox("Algum problema pode ter corrompido os dados deste Exercício, e o programa precisa ser finalizado agora. Depois tente abrir o programa novamente." & vbCrLf & vbCrLf & "Por gentileza, anote quais foram os passos anteriores a esta falha, verifique qual é a frequência desta ocorrência, e nos informe sobre este imprevisto." & vbCrLf & vbCrLf & "Ficaremos imensamente gratos se você puder nos dar esta colaboração, assim poderemos trabalhar para melhorar o programa TaltaZo. Erro 21.", MsgBoxStyle.Critical, "Aconteceu algum imprevisto!")
            Application.Exit()
        End If
    End Sub
    ''' <summary>
    ''' Fills two twelve-entry arrays, indexes 0 to 11: sLetraC gets A to L and sLetraV gets M to X.
    ''' sLetraV(i) is always the letter twelve places after sLetraC(i).
    ''' </summary>
    Public Sub DEFINE_LETRAS_OPCOES()
        sLetraC(0) = "A"
        sLetraC(1) = "B"
        sLetraC(2) = "C"
        sLetraC(3) = "D"
        sLetraC(4) = "E"
        sLetraC(5) = "F"
        sLetraC(6) = "G"
        sLetraC(7) = "H"
        sLetraC(8) = "I"
        sLetraC(9) = "J"
        sLetraC(10) = "K"
        sLetraC(11) = "L"
        sLetraV(0) = "M"
        sLetraV(1) = "N"
        sLetraV(2) = "O"
        sLetraV(3) = "P"
        sLetraV(4) = "Q"
        sLetraV(5) = "R"
        sLetraV(6) = "S"
        sLetraV(7) = "T"
        sLetraV(8) = "U"
        sLetraV(9) = "V"
        sLetraV(10) = "W"
        sLetraV(11) = "X"
    End Sub
    ''' <summary>
    ''' For each month it scans days 15 to 21. Seven consecutive days hold exactly one Monday, the
    ''' month's third, and that Monday is taken; if its month-day key is listed by VER_FERIADO, the
    ''' following Tuesday is used instead. Example: when the 15th is a Wednesday, the scan stops on
    ''' the 20th, and that date goes into sDExe(month - 1).
    ''' </summary>
    Public Sub DEFINE_VALORES_sDExe23()
        Dim ano As String
        Dim d01, j02 As Integer
        Dim sData, sMesDia As String
        sData = ""
        ano = AnoExerc
        ' First pass: the twelve months of AnoExerc go into indexes 0 to 11.
        For j02 = 1 To 12
            For d01 = 15 To 21
                ' The d/m/yyyy string is parsed by CDate under the current culture, so a day-first
                ' date order is assumed. The dd/MM/yyyy format keeps day and month at fixed
                ' positions for the Left/Right slicing below.
                sData = Format(CDate(d01 & "/" & j02 & "/" & ano), "dd/MM/yyyy")
                If CDate(sData).DayOfWeek = DayOfWeek.Monday Then
                    sMesDia = Left(sData, 5)
                    ' Builds the MMDD key that VER_FERIADO expects from the dd/MM prefix. A date
                    ' starting "15/11" becomes "1115".
                    If VER_FERIADO(Right(sMesDia, 2) & Left(sMesDia, 2)) = "sime" Then
                        sData = Format(CDate((d01 + 1) & "/" & j02 & "/" & ano), "dd/MM/yyyy")
                    End If
                    ' Exit For keeps the Monday, or the shifted Tuesday, in sData. Without it, the
                    ' last day scanned, the 21st, would be stored.
                    Exit For
                End If
            Next d01
            sDExe(j02 - 1) = sData
        Next j02
        ' Second pass over the next year, filling indexes 12 to 23. The expression j02 - 12 maps
        ' 13..24 back to months 1..12, and AnoExerc must be numeric for CInt.
        ano = CStr(CInt(ano) + 1)
        For j02 = 13 To 24
            For d01 = 15 To 21
                sData = Format(CDate(d01 & "/" & j02 - 12 & "/" & ano), "dd/MM/yyyy")
                If CDate(sData).DayOfWeek = DayOfWeek.Monday Then
                    sMesDia = Left(sData, 5)
                    If VER_FERIADO(Right(sMesDia, 2) & Left(sMesDia, 2)) = "sime" Then
                        sData = Format(CDate((d01 + 1) & "/" & j02 - 12 & "/" & ano), "dd/MM/yyyy")
                    End If
                    Exit For
                End If
            Next d01
            sDExe(j02 - 1) = sData
        Next j02
    End Sub

    ''' <summary>
    ''' Opens the results form only when an exercise file is selected and summary row 4 reports no
    ''' invalid notes. Otherwise it shows the pending-items form with instructions.
    ''' </summary>
    Public Sub APURACAO_DA_CARTEIRA()
        If ArqSelec = "nenhum" Then
            MsgBox("ABRA UM EXERCÍCIO, OU CRIE UM NOVO." & vbCrLf & vbCrLf & "Para abrir um Exercício, clique em:  -->  ""Exercício""  -->  ""Abrir"" ", MsgBoxStyle.Information, "Não há um Exercício aberto ")
            Exit Sub
        End If
        ' VER_REGISTROS_LANCADOS puts KR1("- - -") in row 4 when no note is flagged and the
        ' flagged count otherwise. Row 4 must exist, so that routine has to have run on the open
        ' exercise before this call.
        If BCcl.DK(tbRegist.Rows(4).Item(1).ToString) = "- - -" Then
            iSelect = 3
            F5Apuracao.Show()
        Else
            F1Pendencias.Show()
            MsgBox("Há pelo menos uma nota inválida, por isso não pode fazer a Apuração de Resultados." & vbCrLf & vbCrLf & "1) Clique no botão ""Ver notas inválidas"", para saber o(s) número(s); " & vbCrLf & "2) Acesse o formulário Bovespa, ou BM&F; e " & vbCrLf & "3) Compare com a nota em PDF. " & vbCrLf & vbCrLf & "Se não for possível corrigir, delete a nota e após insira novamente.", MsgBoxStyle.Exclamation, "Há notas inválidas/violadas")
        End If
    End Sub

    ''' <summary>
    ''' Returns "sime" when the four-character key, month first, matches one of the eleven fixed
    ''' entries, and "naoe" otherwise. The keys depend only on month and day, so the answer is the
    ''' same in every year.
    ''' </summary>
    Public Function VER_FERIADO(ByVal mesdia As String) As String
        Dim aFeriado() As String
        Dim J02 As Integer
        Dim sSim As String = "naoe"
        ReDim aFeriado(10)
        aFeriado(0) = "0101"
        aFeriado(1) = "0125"
        aFeriado(2) = "0421"
        aFeriado(3) = "0501"
        aFeriado(4) = "0709"
        aFeriado(5) = "0907"
        aFeriado(6) = "1012"
        aFeriado(7) = "1102"
        aFeriado(8) = "1115"
        aFeriado(9) = "1120"
        aFeriado(10) = "1225"
        For J02 = 0 To 10
            If mesdia = aFeriado(J02) Then
                sSim = "sime"
                Exit For
            End If
        Next J02
        Return sSim
    End Function
    ''' <summary>
    ''' Returns "data valida" and stores the date in sDtPregao, or returns "data invalida" after one
    ''' message naming the reason. Callers compare the returned text.
    ''' </summary>
    Public Function VERIFICAR_DATA(ByVal sDt As String) As String
        If IsDate(sDt) Then
            ' Normalizing first guarantees the dd/MM/yyyy layout that the holiday key slicing and
            ' the year check on the last four characters depend on.
            sDt = Format(CDate(sDt), "dd/MM/yyyy")
            Select Case CDate(sDt).DayOfWeek
                ' DayOfWeek 0 is Sunday and 6 is Saturday.
                Case 0, 6
                    MsgBox("Em sábados e domingos não há pregão.   " & vbCrLf & vbCrLf & "Corrija a data.", MsgBoxStyle.Information, "Data inválida")
                    Return "data invalida"
                Case Else
                    Dim str202 As String = Left(sDt, 5)
                    If VER_FERIADO(Right(str202, 2) & Left(str202, 2)) = "sime" Then
                        MsgBox("Nos dias de feriado não há pregão.   " & vbCrLf & vbCrLf & "Corrija a data.", MsgBoxStyle.Information, "Data inválida")
                        Return "data invalida"
                    End If
            End Select
            ' The year must equal AnoExerc, so a valid weekday in another year is rejected after
            ' the weekday and holiday checks have passed.
            If CInt(Right(sDt, 4)) <> CInt(AnoExerc) Then
                MsgBox("O ANO deve ser de " & AnoExerc & ".   ", MsgBoxStyle.Information, "Ano inválido")
                Return "data invalida"
            End If
            sDtPregao = sDt
            Return "data valida"
        End If
        Call MsgBox("Por favor, verifique a ""Data do Pregão"".  ", MsgBoxStyle.Information, "Data inválida")
        Return "data invalida"
    End Function
    ''' <summary>
    ''' Rebuilds the exercise's check summary in three passes. First it groups operations by note
    ''' and reads each note's mode digit. Next it matches each note's declared operation count with
    ''' the grouped count and adds up the totals. Last it counts positions still open past sDtLimit.
    ''' Results go to tbRegist, tbReClon, sDev, iQ, iVai, iVaiTudo, sNotasVi, iCntArVi, tbCentss row
    ''' 6 and a button on F6SuaConta.
    ''' </summary>
    Public Sub VER_REGISTROS_LANCADOS()
        Dim str59, str63, str64, str67, str68 As String
        Dim strMOD As String = "0"
        ' This local strSH hides the module field of the same name, so the mode "2" notes gathered
        ' below never reach the module-level strSH.
        Dim strSH As String = ""
        Dim sNVs As String = ""
        Dim sX1 As String
        Dim sX2 As String = ""
        Dim aV0(), aV2(), aP4() As String
        Dim i0, i1, i2, i3, i5, i6 As Integer
        Dim iNdx4, iTrR, iAchoLg As Integer
        Dim str82, str83, sStrNo As String
        Dim iS1, iT1, iT2, i99 As Integer
        Dim sIa, sZF As String
        Dim iPt1, iPt2, iPt3, iPt4 As Integer
        Dim i89, i90, i92, iPdfC As Integer
        'Esta rotina verifica se realmente está tudo registrado na carteira:
        i0 = 0
        ' iTrR counts the tbVER_RL rows created in the first pass.
        iTrR = 0
        sNotasDe = ""
        tbNConva.Clear()
        tbVER_RL.Clear()
        iCntOp = tbOper2.Rows.Count
        iNdx4 = 0
        If iCntOp > 0 Then
            iAchoLg = 1
            For i1 = 1 To iCntOp
                iNdx4 = i1 - 1
                str59 = tbOper2.Rows(iNdx4).Item(0).ToString
                ' The mode is the first character of DK2 applied to column 12, plus ";", plus the
                ' note number.
                sNVs = BCcl.DK2(tbOper2.Rows(iNdx4).Item(12).ToString & ";" & str59)
                strMOD = Mid(sNVs, 1, 1)
                ' Mode "2" rows are only appended to strSH, one entry per operation row, and get
                ' no tbVER_RL row. Any other mode starts a new group when the note differs from
                ' the previous grouped row. Example: rows for notes 10, 10 and 11, all mode "1",
                ' give tbVER_RL rows {10, 0, 2} and {11, 0, 1}.
                Select Case strMOD
                    Case "2"
                        If strSH = "" Then
                            strSH = str59
                        Else
                            strSH = strSH & ";" & str59
                        End If
                    Case Else
                        ' Grouping only compares with the last grouped note. The same note
                        ' appearing in two separate runs of rows therefore gets two tbVER_RL rows,
                        ' and the lookups below stop at the first one.
                        If sX2 <> str59 Then
                            iAchoLg = 1
                            iTrR = iTrR + 1
                            sX2 = str59
                            tbVER_RL.Rows.Add(New Object() {str59, 0, iAchoLg})
                            ' A group whose first row reads mode "0" is listed once in tbNConva
                            ' and sNotasDe, whatever modes the later rows of that note have.
                            If strMOD = "0" Then
                                tbNConva.Rows.Add(New Object() {str59})
                                i0 = i0 + 1
                                If sNotasDe = "" Then
                                    sNotasDe = str59
                                Else
                                    sNotasDe = sNotasDe & ";" & str59
                                End If
                            End If
                        Else
                            iAchoLg = iAchoLg + 1
                            ' Column 2 of the current group counts the operation rows found for
                            ' that note.
                            tbVER_RL.Rows(iTrR - 1).Item(2) = iAchoLg
                        End If
                End Select
            Next i1
        End If

        ' Resets the tallies that are read after this routine returns.
        iVai = 0 : iVaiTudo = 0
        sNotasVi = "" : iQ(0) = 0 : iQ(1) = 0 : iQ(2) = 0 : iS1 = 0 : sIa = ""

        sZF = "nao"
        iCntNt2 = tbNotas2.Rows.Count
        iT1 = 0

        If iCntNt2 > 0 Then
            For i5 = 1 To iCntNt2
                sZF = "nao"
                iT1 = i5 - 1
                str59 = tbNotas2.Rows(iT1).Item(0).ToString
                ' Linear search of tbVER_RL for this note. Setting i89 to iTrR ends the While
                ' after the first match.
                If iTrR > 0 Then
                    i89 = 0
                    While i89 < iTrR
                        i89 = i89 + 1
                        If tbVER_RL.Rows(i89 - 1).Item(0).ToString = str59 Then
                            sZF = "sim"
                            ' Column 1 receives the count declared on the note (column 22). On a
                            ' mismatch with the counted rows, the note's column 4 is replaced by
                            ' KR1 of the note number before that column is read a few lines below.
                            tbVER_RL.Rows(i89 - 1).Item(1) = CInt(tbNotas2.Rows(iT1).Item(22))
                            If CInt(tbVER_RL.Rows(i89 - 1).Item(1)) <> CInt(tbVER_RL.Rows(i89 - 1).Item(2)) Then
                                tbNotas2.Rows(iT1).Item(4) = BCcl.KR1(str59)
                            End If
                            i89 = iTrR
                        End If
                    End While
                End If
                ' A note with no grouped operations only triggers this warning; it is still
                ' tallied below.
                If sZF = "nao" Then
                    Call MsgBox("A nota da BOVESPA de número " & str59 & " não tem operações, por isso ela terá que ser apagada. " & vbCrLf & vbCrLf & "Acesse --> ""Adequar dados"" --> ""Apagar nota de cprretagem"".", MsgBoxStyle.Exclamation, "Esta nota precisa ser deletada")
                End If
                str63 = tbNotas2.Rows(iT1).Item(22).ToString
                i90 = CInt(str63)
                str67 = tbNotas2.Rows(iT1).Item(4).ToString
                str68 = str67 & ";" & str59
                sIa = BCcl.DK2(str68)
                ' The first character of DK2(column 4; note) must be a digit, and only modes 0 to
                ' 2 fit iQ. Modes 0 and 1 add the declared count to iQ(mode).
                iS1 = CInt(Mid(sIa, 1, 1))
                If iS1 < 2 Then
                    iQ(iS1) = iQ(iS1) + i90
                    If iS1 = 0 Then
                        ' Each note adds at most 99 to iVai (mode 0 only) and to iVaiTudo (modes 0
                        ' and 1). Example: a mode 0 note declaring 120 operations adds 120 to
                        ' iQ(0) but 99 to both iVai and iVaiTudo.
                        If i90 > 99 Then
                            iVai = iVai + 99
                            iVaiTudo = iVaiTudo + 99
                        Else
                            iVai = iVai + i90
                            iVaiTudo = iVaiTudo + i90
                        End If
                    Else
                        If i90 > 99 Then
                            iVaiTudo = iVaiTudo + 99
                        Else
                            iVaiTudo = iVaiTudo + i90
                        End If
                    End If
                Else
                    ' Mode 2 adds the digit at position 4 of the DK2 result to iQ(2) instead of
                    ' the count, and lists the note as flagged in sNotasVi.
                    iQ(iS1) = iQ(iS1) + CInt(Mid(sIa, 4, 1))
                    If sNotasVi = "" Then
                        sNotasVi = str59
                    Else
                        sNotasVi = sNotasVi & ";" & str59
                    End If
                End If
            Next i5
        End If
        ' Same pass for futures notes, with the declared count in column 20.
        iCntNtFu = tbNotaFu.Rows.Count
        If iCntNtFu > 0 Then
            For i6 = 1 To iCntNtFu
                sZF = "nao"
                iT2 = i6 - 1
                str59 = tbNotaFu.Rows(iT2).Item(0).ToString
                If iTrR > 0 Then
                    i89 = 0
                    While i89 < iTrR
                        i89 = i89 + 1
                        If tbVER_RL.Rows(i89 - 1).Item(0).ToString = str59 Then
                            sZF = "sim"
                            tbVER_RL.Rows(i89 - 1).Item(1) = CInt(tbNotaFu.Rows(iT2).Item(20))
                            If CInt(tbVER_RL.Rows(i89 - 1).Item(1)) <> CInt(tbVER_RL.Rows(i89 - 1).Item(2)) Then
                                tbNotaFu.Rows(iT2).Item(4) = BCcl.KR1(str59)
                            End If
                            i89 = iTrR
                        End If
                    End While
                End If
                If sZF = "nao" Then
                    Call MsgBox("A nota da BM-&-FUTURO de número " & str59 & " não tem operações, por isso ela terá que ser apagada." & vbCrLf & vbCrLf & "Acesse --> ""Adequar dados"" --> ""Apagar nota de cprretagem"".", MsgBoxStyle.Exclamation, "Esta nota precisa ser deletada")
                End If
                str63 = tbNotaFu.Rows(iT2).Item(20).ToString
                i90 = CInt(str63)
                str67 = tbNotaFu.Rows(iT2).Item(4).ToString
                str68 = str67 & ";" & str59
                sIa = BCcl.DK2(str68)
                iS1 = CInt(Mid(sIa, 1, 1))
                If iS1 < 2 Then
                    iQ(iS1) = iQ(iS1) + i90
                    If iS1 = 0 Then
                        If i90 > 99 Then
                            iVai = iVai + 99
                            iVaiTudo = iVaiTudo + 99
                        Else
                            iVai = iVai + i90
                            iVaiTudo = iVaiTudo + i90
                        End If
                    Else
                        If i90 > 99 Then
                            iVaiTudo = iVaiTudo + 99
                        Else
                            iVaiTudo = iVaiTudo + i90
                        End If
                    End If
                Else
                    iQ(iS1) = iQ(iS1) + CInt(Mid(sIa, 4, 1))
                    If sNotasVi = "" Then
                        sNotasVi = str59
                    Else
                        sNotasVi = sNotasVi & ";" & str59
                    End If
                End If
            Next i6
        End If
        ' Merges the mode "2" operation notes (strSH) into the flagged list, skipping numbers
        ' already in sNotasVi. Splitting an empty string yields one empty element, hence the tests
        ' on element 0. Example: sNotasVi "5;7" and strSH "7;9" give "5;7;9".
        iCnNConv = tbNConva.Rows.Count
        aV2 = strSH.Split(";")
        aV0 = sNotasVi.Split(";")
        If aV0(0) <> "" Then
            iCntArVi = aV0.Count
            If aV2(0) <> "" Then
                sStrNo = ""
                i3 = aV2.Count
                For iPt1 = 0 To i3 - 1
                    sX1 = "nao"
                    For iPt2 = 0 To iCntArVi - 1
                        If aV2(iPt1) = aV0(iPt2) Then
                            sX1 = "sim"
                            ' Setting the loop variable to its last value ends the inner For after
                            ' the current pass.
                            iPt2 = iCntArVi - 1
                        End If
                    Next iPt2
                    If sX1 = "nao" Then
                        If sStrNo = "" Then
                            sStrNo = aV2(iPt1)
                        Else
                            sStrNo = sStrNo & ";" & aV2(iPt1)
                        End If
                    End If
                Next iPt1
                aP4 = sStrNo.Split(";")
                If aP4(0) <> "" Then
                    iPdfC = aP4.Count
                    sNotasVi = sNotasVi & ";" & sStrNo
                End If
                Erase aP4
            End If
        Else
            ' With no flagged notes yet, the strSH list is used as it is.
            If aV2(0) <> "" Then
                sNotasVi = strSH
            End If
        End If
        Erase aV0, aV2
        Dim aVi1() As String
        ' iCntArVi ends as the number of entries in the merged list, or 0 when it is empty, and it
        ' decides which tbRegist layout follows.
        aVi1 = sNotasVi.Split(";")
        If aVi1(0) <> "" Then
            iCntArVi = aVi1.Count
        Else
            iCntArVi = 0
        End If
        Erase aVi1

        str64 = ""
        iPt3 = 0 : iPt1 = 0
        iPt2 = 0 : iPt4 = 0
        ' Pending-item pass over tbItemAt. iPt1 counts sold cash-market items not listed in
        ' tbAlugad. iPt2 counts options maturing before sDtLimit that are not flat ("x"). iPt3
        ' counts TERMO rows maturing before sDtLimit that are still "aberto". iPt4 counts futures
        ' maturing before sDtLimit that are not flat.
        iCntIA = tbItemAt.Rows.Count
        i92 = 0
        While i92 < iCntIA
            str64 = tbItemAt.Rows(i92).Item(0).ToString
            Select Case str64
                Case "VISTA"
                    ' Cash-market rows are not date-checked; only the "vendido" status and the
                    ' tbAlugad lookup decide.
                    If tbItemAt.Rows(i92).Item(4).ToString = "vendido" Then
                        str83 = tbItemAt.Rows(i92).Item(2).ToString
                        str82 = "nao"
                        i99 = tbAlugad.Rows.Count
                        If i99 > 0 Then
                            For iS1 = 0 To i99 - 1
                                If str83 = tbAlugad.Rows(iS1).Item(0).ToString Then
                                    str82 = "sim"
                                    Exit For
                                End If
                            Next iS1
                        End If
                        If str82 = "nao" Then iPt1 = iPt1 + 1
                    End If
                Case "OPCAO DE COMPRA"
                    ' A row whose column 1 is not a date is skipped. The jump lands on the same
                    ' increment that ends every iteration.
                    If IsDate(tbItemAt.Rows(i92).Item(1).ToString) = True Then
                        If CDate(tbItemAt.Rows(i92).Item(1)) < CDate(sDtLimit) And tbItemAt.Rows(i92).Item(4).ToString <> "x" Then
                            iPt2 = iPt2 + 1
                        End If
                    Else
                        GoTo RetLinhaLg
                    End If
                Case "OPCAO DE VENDA"
                    If IsDate(tbItemAt.Rows(i92).Item(1).ToString) = True Then
                        If CDate(tbItemAt.Rows(i92).Item(1)) < CDate(sDtLimit) And tbItemAt.Rows(i92).Item(4).ToString <> "x" Then
                            iPt2 = iPt2 + 1
                        End If
                    Else
                        GoTo RetLinhaLg
                    End If
                Case "TERMO"
                    If IsDate(tbItemAt.Rows(i92).Item(1).ToString) = True Then
                        If CDate(tbItemAt.Rows(i92).Item(1)) < CDate(sDtLimit) And tbItemAt.Rows(i92).Item(4).ToString = "aberto" Then
                            iPt3 = iPt3 + 1
                        End If
                    Else
                        GoTo RetLinhaLg
                    End If
                Case "FUTURO"
                    If IsDate(tbItemAt.Rows(i92).Item(1).ToString) = True Then
                        If CDate(tbItemAt.Rows(i92).Item(1)) < CDate(sDtLimit) And tbItemAt.Rows(i92).Item(4).ToString <> "x" Then
                            iPt4 = iPt4 + 1
                        End If
                    Else
                        GoTo RetLinhaLg
                    End If
            End Select
RetLinhaLg:
            i92 = i92 + 1
        End While
        ' Stores the capped total iVaiTudo in tbCentss row 6, so that table must already have at
        ' least seven rows.
        tbCentss.Rows(6).Item(0) = CStr(iVaiTudo)
        tbRegist.Clear()
        ' On every call tbReClon is replaced by a fresh, empty table with tbRegist's columns.
        tbReClon = tbRegist.Clone : tbReClon.Clear()
        ' Row 0 is the same in both layouts: a label plus the XML file name, both through KR1.
        tbRegist.Rows.Add(New Object() {BCcl.KR1(sLinhaC1(0)), BCcl.KR1(sArqSXml)})
        ' With flagged notes, sDev becomes "vio" and rows 1 to 4 carry "-" placeholders, the note
        ' total and the flagged count. Otherwise sDev is "nao" or "sim" by iQ(0), and rows 1 to 4
        ' carry iQ(1), iVai with iQ(0), the note total and the "- - -" marker that
        ' APURACAO_DA_CARTEIRA looks for.
        If iCntArVi > 0 Then
            sDev = "vio"
            tbRegist.Rows.Add(New Object() {BCcl.KR1(sLinhaC1(1)), BCcl.KR1("-")})
            tbRegist.Rows.Add(New Object() {BCcl.KR1("0"), BCcl.KR1("-")})
            tbRegist.Rows.Add(New Object() {BCcl.KR1(sLinhaC1(3)), BCcl.KR1(CStr(iCntNt2 + iCntNtFu))})
            tbRegist.Rows.Add(New Object() {BCcl.KR1(sLinhaC1(4)), BCcl.KR1(CStr(iCntArVi))})
        Else
            If iQ(0) = 0 Then
                sDev = "nao"
            Else
                sDev = "sim"
            End If

            tbRegist.Rows.Add(New Object() {BCcl.KR1(sLinhaC1(1)), BCcl.KR1(CStr(iQ(1)))})
            ' Column 0 of row 2 holds the count iVai instead of a label; tbReClon shows
            ' sLinhaC1(2) in its place.
            tbRegist.Rows.Add(New Object() {BCcl.KR1(CStr(iVai)), BCcl.KR1(CStr(iQ(0)))})
            tbRegist.Rows.Add(New Object() {BCcl.KR1(sLinhaC1(3)), BCcl.KR1(CStr(iCntNt2 + iCntNtFu))})
            tbRegist.Rows.Add(New Object() {BCcl.KR1("- - -"), BCcl.KR1("- - -")})
        End If
        ' Rows 5 to 9 are stored as plain text, unlike rows 0 to 4, and the loop below copies them
        ' unchanged.
        tbRegist.Rows.Add(New Object() {"P E N D Ê N C I A S", CStr(iPt1 + iPt2 + iPt3 + iPt4)})
        tbRegist.Rows.Add(New Object() {"- Ação vendida na Carteira, se não alugada", CStr(iPt1)})
        tbRegist.Rows.Add(New Object() {"- Opção após o exercício não ""zerada""", CStr(iPt2)})
        tbRegist.Rows.Add(New Object() {"- Termo após o vencimento não encerrado", CStr(iPt3)})
        tbRegist.Rows.Add(New Object() {"- Futuro após o vencimento não ""zerado""", CStr(iPt4)})
        ' The button on F6SuaConta is enabled only when all four pending counts are zero.
        If (iPt1 + iPt2 + iPt3 + iPt4) = 0 Then
            F6SuaConta.btnUsarC.Enabled = True
        Else
            F6SuaConta.btnUsarC.Enabled = False
        End If

        ' Builds the ten display rows of tbReClon. For rows 0 to 4, column 0 is the plain label
        ' and column 1 is DK of the tbRegist cell; row 4's label is sLinhaC1(4) only in the "vio"
        ' case and "- - -" otherwise. Rows 5 to 9 are copied as they are. Rows.Add copies aTemp's
        ' values, so one array serves every row.
        Dim aTemp(1) As String
        i1 = 0
        While i1 < 10
            i2 = 0
            While i2 < 2
                If i1 < 5 Then
                    If i2 = 0 Then
                        If i1 = 4 Then
                            If sDev = "vio" Then
                                aTemp(0) = sLinhaC1(4)
                            Else
                                aTemp(0) = "- - -"
                            End If
                        Else
                            aTemp(0) = sLinhaC1(i1)
                        End If
                    Else
                        aTemp(1) = BCcl.DK(tbRegist.Rows(i1).Item(i2).ToString)
                    End If
                Else
                    aTemp(i2) = tbRegist.Rows(i1).Item(i2).ToString
                End If
                i2 = i2 + 1
            End While
            tbReClon.Rows.Add(aTemp)
            i1 = i1 + 1
        End While
        ' Marks the summary as current.
        sCrAtualizado = "sim"
    End Sub
    ''' <summary>
    ''' Shows the fixed instructions followed by sN, the list of invalid note numbers.
    ''' </summary>
    Public Sub MOSTRAR_MSGBOX_VIOLADAS(ByVal sN As Object)
        MsgBox("O programa não poderá rodar se houver notas inválidas/violadas. " & vbCrLf & "Por favor, anote os números das notas relacionadas abaixo, em seguida para acessar as notas " & "e corrigí-las, no menu, clique em: " & vbCrLf & " --> ""Inserir dados""  --> ""BOVESPA ..."" ou ""BM e FUTURO ...""," & vbCrLf & vbCrLf & "Ao acessar cada nota relacionada, clique no aviso ""Nota Inválida"", que está com a cor preta, em seguida " & "escolha a opção ""Reinserir corrigindo"". " & vbCrLf & vbCrLf & "NOTAS INVÁLIDAS/VIOLADAS" & vbCrLf & sN, MsgBoxStyle.Information, "Notas inválidas/violadas")
    End Sub
    ''' <summary>
    ''' Runs only when both note tables have rows. For each number present in both tbNotas2 and
    ''' tbNotaFu, the futures note and its FUTURO operations get a "B" suffix. Their BCcl columns
    ''' are rebuilt through KR2 from fields 1 and 2 of DK's ";"-separated result plus the new
    ''' number. Example: note "123" found in both tables becomes "123B" in tbNotaFu. The counts used
    ''' come from the last VER_REGISTROS_LANCADOS call.
    ''' </summary>
    Public Sub DIFERENCIAR_AS_NOTAS_COM_NUMEROS_REPETIDOS()
        If iCntNt2 > 0 And iCntNtFu > 0 Then
            Dim str43, str44 As String
            Dim i11, i12 As Integer
            Dim iS7 As Integer
            Dim aP5() As String
            Dim iP10, iP11 As Integer
            For i11 = 0 To iCntNt2 - 1
                For i12 = 0 To iCntNtFu - 1
                    If tbNotas2.Rows(i11).Item(0).ToString = tbNotaFu.Rows(i12).Item(0).ToString Then
                        str43 = tbNotaFu.Rows(i12).Item(0).ToString
                        tbNotaFu.Rows(i12).Item(0) = str43 & "B"
                        str44 = BCcl.DK(tbNotaFu.Rows(i12).Item(4).ToString)

                        aP5 = str44.Split(";")
                        iS7 = aP5.Count
                        ' Fields 1 and 2 of the split are read, so the DK result must contain at
                        ' least two ";" separators.
                        If iS7 > 0 Then tbNotaFu.Rows(i12).Item(4) = BCcl.KR2(aP5(1) & ";" & aP5(2) & ";" & str43 & "B")
                        Erase aP5
                        For iP11 = 0 To iCntOp - 1
                            ' Only operations on market "FUTURO" are renamed; other operations
                            ' carrying the same number keep it.
                            If tbOper2.Rows(iP11).Item(0).ToString = str43 And tbOper2.Rows(iP11).Item(2).ToString = "FUTURO" Then
                                tbOper2.Rows(iP11).Item(0) = str43 & "B"
                                str44 = BCcl.DK(tbOper2.Rows(iP11).Item(12).ToString)

                                aP5 = str44.Split(";")
                                iP10 = aP5.Count
                                If iP10 > 0 Then tbOper2.Rows(iP11).Item(12) = BCcl.KR2(aP5(1) & ";" & aP5(2) & ";" & str43 & "B")
                            End If
                            Erase aP5
                        Next iP11
                    End If
                Next i12
            Next i11
        End If
    End Sub
    ''' <summary>
    ''' Must run once, before any other routine. Each table is attached to ds or ds2, and its
    ''' columns are created in the order that every Item(n) index in this module relies on: for
    ''' example tbNotas2 column 22 is NumOp, tbNotaFu column 20 is NumOp and tbOper2 column 12 is
    ''' DeOliva. A second call fails, because a DataTable already in a DataSet cannot be added
    ''' again.
    ''' </summary>
    Public Sub CRIA_TABELAS()
        'Tabelas:
        ds.Tables.Add(tbAAA)
        tbAAA.Columns.Add("Aa", GetType(String))
        ' Tables placed in ds2 are not part of the file written through ds.
        ds2.Tables.Add(tbAAA2)
        tbAAA2.Columns.Add("Aa", GetType(String))
        ds2.Tables.Add(tbOpAcao)
        tbOpAcao.Columns.Add("Opca", GetType(String))
        tbOpAcao.Columns.Add("Acao", GetType(String))
        tbOpAcao.Columns.Add("CodA", GetType(String))
        ds2.Tables.Add(tbObjeMF)
        tbObjeMF.Columns.Add("Codigo", GetType(String))
        tbObjeMF.Columns.Add("Tipo", GetType(String))
        tbObjeMF.Columns.Add("Objeto", GetType(String))
        ds2.Tables.Add(tbLetras)
        tbLetras.Columns.Add("Mes", GetType(String))
        tbLetras.Columns.Add("Futuro", GetType(String))
        tbLetras.Columns.Add("Call", GetType(String))
        tbLetras.Columns.Add("Put", GetType(String))
        'Tabelas:
        ds2.Tables.Add(tbTCs)
        tbTCs.Columns.Add("TCID", GetType(String))
        tbTCs.Columns.Add("TCSta", GetType(String))
        ds2.Tables.Add(tb2Ilepa)
        tb2Ilepa.Columns.Add("us", GetType(String))
        tb2Ilepa.Columns.Add("pw", GetType(String))
        tb2Ilepa.Columns.Add("ca", GetType(String))
        tb2Ilepa.Columns.Add("cp", GetType(String))
        ds2.Tables.Add(tb2Odide)
        tb2Odide.Columns.Add("ar", GetType(String))
        tb2Odide.Columns.Add("dp", GetType(String))
        tb2Odide.Columns.Add("us", GetType(String))
        tb2Odide.Columns.Add("dt", GetType(String))
        ds.Tables.Add(tb1Ilepa)
        tb1Ilepa.Columns.Add("us", GetType(String))
        tb1Ilepa.Columns.Add("pw", GetType(String))
        tb1Ilepa.Columns.Add("ca", GetType(String))
        tb1Ilepa.Columns.Add("cp", GetType(String))
        ds.Tables.Add(tb1Odide)
        tb1Odide.Columns.Add("ar", GetType(String))
        tb1Odide.Columns.Add("dp", GetType(String))
        tb1Odide.Columns.Add("us", GetType(String))
        tb1Odide.Columns.Add("dt", GetType(String))
        ds.Tables.Add(tbOpConv)
        ds.Tables.Add(tbNtConv)
        ds.Tables.Add(tbFuConv)
        ds.Tables.Add(tbNConva)
        tbNConva.Columns.Add("Nc", GetType(String))
        ds.Tables.Add(tbNtVerm)
        tbNtVerm.Columns.Add("Na", GetType(String))
        ds.Tables.Add(tbTaxas)
        tbTaxas.Columns.Add("Data", GetType(String))
        tbTaxas.Columns.Add("Nota", GetType(String))
        tbTaxas.Columns.Add("Corretagem", GetType(String))
        tbTaxas.Columns.Add("Outras Taxas", GetType(String))
        ds.Tables.Add(tbCorFut)
        tbCorFut.Columns.Add("Corret", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbCentss)
        tbCentss.Columns.Add("Co", GetType(String))
        ds.Tables.Add(tbOdidep)
        tbOdidep.Columns.Add("N_Ordem", GetType(String))
        tbOdidep.Columns.Add("N_Versao", GetType(String))
        tbOdidep.Columns.Add("DataEvento", GetType(String))
        tbOdidep.Columns.Add("Usuario", GetType(String))
        tbOdidep.Columns.Add("TipoOper", GetType(String))
        tbOdidep.Columns.Add("Exercicio", GetType(String))
        tbOdidep.Columns.Add("Quantida", GetType(String))
        tbOdidep.Columns.Add("Atendido", GetType(String))
        tbOdidep.Columns.Add("Convalid", GetType(String))
        tbOdidep.Columns.Add("Atualizado", GetType(String))
        tbOdidep.Columns.Add("Situacao", GetType(String))
        ds.Tables.Add(tbMovNet)
        ' NumOrdem is typed Long here, unlike the String columns of the sibling tbSalNet.
        tbMovNet.Columns.Add("NumOrdem", GetType(Long))
        tbMovNet.Columns.Add("NuVersao", GetType(String))
        tbMovNet.Columns.Add("DataEven", GetType(String))
        tbMovNet.Columns.Add("Usuario", GetType(String))
        tbMovNet.Columns.Add("TipoOper", GetType(String))
        tbMovNet.Columns.Add("Exercici", GetType(String))
        tbMovNet.Columns.Add("Quantida", GetType(String))
        tbMovNet.Columns.Add("Atendido", GetType(String))
        tbMovNet.Columns.Add("Convalid", GetType(String))
        tbMovNet.Columns.Add("Atualiza", GetType(String))
        tbMovNet.Columns.Add("Situacao", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbSalNet)
        tbSalNet.Columns.Add("NumOrdem", GetType(String))
        tbSalNet.Columns.Add("NuVersao", GetType(String))
        tbSalNet.Columns.Add("DataEven", GetType(String))
        tbSalNet.Columns.Add("Usuario", GetType(String))
        tbSalNet.Columns.Add("TipoOper", GetType(String))
        tbSalNet.Columns.Add("Exercici", GetType(String))
        tbSalNet.Columns.Add("Quantida", GetType(String))
        tbSalNet.Columns.Add("Atendido", GetType(String))
        tbSalNet.Columns.Add("Convalid", GetType(String))
        tbSalNet.Columns.Add("Atualiza", GetType(String))
        tbSalNet.Columns.Add("Situacao", GetType(String))
        tbSalNet.Columns.Add("SaldoQtd", GetType(String))
        tbSalNet.Columns.Add("Historic", GetType(String))
        ds.Tables.Add(tbLembre)
        tbLembre.Columns.Add("Le", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbLido)
        tbLido.Columns.Add("LidoID", GetType(Integer))
        tbLido.Columns.Add("Linhas", GetType(String))
        ds.Tables.Add(tbDtExer)
        tbDtExer.Columns.Add("Data", GetType(String))
        ds.Tables.Add(tbNoFoPr)
        tbNoFoPr.Columns.Add("Flutua", GetType(String))
        tbNoFoPr.Columns.Add("NCorre", GetType(String))
        tbNoFoPr.Columns.Add("NumNota", GetType(String))
        tbNoFoPr.Columns.Add("NumFolha", GetType(String))
        tbNoFoPr.Columns.Add("DataPre", GetType(String))
        tbNoFoPr.Columns.Add("Ini_BOV", GetType(String))
        tbNoFoPr.Columns.Add("Fim_BOV", GetType(String))
        tbNoFoPr.Columns.Add("IniBMeF", GetType(String))
        tbNoFoPr.Columns.Add("FimBMeF", GetType(String))
        tbNoFoPr.Columns.Add("Problema", GetType(String))
        ds2.Tables.Add(tbEsqNFP)
        tbEsqNFP.Columns.Add("NoEsq", GetType(String))
        tbEsqNFP.Columns.Add("D_Nota", GetType(Integer))
        tbEsqNFP.Columns.Add("C_Nota", GetType(Integer))
        tbEsqNFP.Columns.Add("D_Preg", GetType(Integer))
        tbEsqNFP.Columns.Add("C_Preg", GetType(Integer))
        tbEsqNFP.Columns.Add("C_BOV", GetType(Integer))
        ds2.Tables.Add(tbEsqNPr)
        tbEsqNPr.Columns.Add("NoEsq", GetType(String))
        tbEsqNPr.Columns.Add("D_Nota", GetType(Integer))
        tbEsqNPr.Columns.Add("C_Nota", GetType(Integer))
        tbEsqNPr.Columns.Add("D_Preg", GetType(Integer))
        tbEsqNPr.Columns.Add("C_Preg", GetType(Integer))
        ds2.Tables.Add(tbEsqFec)
        tbEsqFec.Columns.Add("Nome", GetType(String))
        tbEsqFec.Columns.Add("Ordem", GetType(String))
        tbEsqFec.Columns.Add("D_Flut", GetType(Integer))
        tbEsqFec.Columns.Add("C_NaLi", GetType(Integer))
        tbEsqFec.Columns.Add("Palav", GetType(String))
        ds2.Tables.Add(tbEsqFUT)
        tbEsqFUT.Columns.Add("NoEsq", GetType(String))
        tbEsqFUT.Columns.Add("D_Nota", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Nota", GetType(Integer))
        tbEsqFUT.Columns.Add("D_Preg", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Preg", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Item", GetType(Integer))
        tbEsqFUT.Columns.Add("C_CV", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Venc", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Quan", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Prec", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Dayt", GetType(Integer))
        tbEsqFUT.Columns.Add("C_VOpe", GetType(Integer))
        tbEsqFUT.Columns.Add("C_DC", GetType(Integer))
        tbEsqFUT.Columns.Add("C_Taxa", GetType(Integer))
        ds.Tables.Add(tbDGrid2)
        tbDGrid2.Columns.Add("CV", GetType(String))
        tbDGrid2.Columns.Add("Mercado", GetType(String))
        tbDGrid2.Columns.Add("Prazo", GetType(String))
        tbDGrid2.Columns.Add("Item-Ati", GetType(String))
        tbDGrid2.Columns.Add("DayTrade", GetType(String))
        tbDGrid2.Columns.Add("Quantida", GetType(String))
        tbDGrid2.Columns.Add("Vr-Opera", GetType(String))
        tbDGrid2.Columns.Add("DC", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbDG2Clo)
        tbDG2Clo.Columns.Add("CV", GetType(String))
        tbDG2Clo.Columns.Add("Mercado", GetType(String))
        tbDG2Clo.Columns.Add("Prazo", GetType(String))
        tbDG2Clo.Columns.Add("Item-Ati", GetType(String))
        tbDG2Clo.Columns.Add("DayTrade", GetType(String))
        tbDG2Clo.Columns.Add("Quantida", GetType(String))
        tbDG2Clo.Columns.Add("Vr-Opera", GetType(String))
        tbDG2Clo.Columns.Add("DC", GetType(String))
        tbDG2Clo.Columns.Add("PrecoUni", GetType(Double))
        ds.Tables.Add(tbDGriFu)
        tbDGriFu.Columns.Add("CV", GetType(String))
        tbDGriFu.Columns.Add("Mercadoria", GetType(String))
        tbDGriFu.Columns.Add("Vencimento", GetType(String))
        tbDGriFu.Columns.Add("Quantidade", GetType(String))
        tbDGriFu.Columns.Add("Preco", GetType(String))
        tbDGriFu.Columns.Add("DayTrade", GetType(String))
        tbDGriFu.Columns.Add("ValorOp", GetType(String))
        tbDGriFu.Columns.Add("DC", GetType(String))
        tbDGriFu.Columns.Add("Taxa", GetType(String))
        ds.Tables.Add(tbDGFClo)
        tbDGFClo.Columns.Add("CV", GetType(String))
        tbDGFClo.Columns.Add("Mercadoria", GetType(String))
        tbDGFClo.Columns.Add("Vencimento", GetType(String))
        tbDGFClo.Columns.Add("Quantidade", GetType(String))
        tbDGFClo.Columns.Add("Preco", GetType(String))
        tbDGFClo.Columns.Add("DayTrade", GetType(String))
        tbDGFClo.Columns.Add("ValorOp", GetType(String))
        tbDGFClo.Columns.Add("DC", GetType(String))
        tbDGFClo.Columns.Add("Taxa", GetType(String))
        tbDGFClo.Columns.Add("PrecoUni", GetType(Double))
        'Tabelas:
        ds.Tables.Add(tbNotas2)
        tbNotas2.Columns.Add("NNota", GetType(String))
        tbNotas2.Columns.Add("Folha", GetType(String))
        tbNotas2.Columns.Add("Pregao", GetType(String))
        tbNotas2.Columns.Add("VrOps", GetType(String))
        tbNotas2.Columns.Add("DCvop", GetType(String))
        tbNotas2.Columns.Add("VrLOp", GetType(String))
        tbNotas2.Columns.Add("DCvlo", GetType(String))
        tbNotas2.Columns.Add("TCBLC", GetType(String))
        tbNotas2.Columns.Add("DCcbl", GetType(String))
        tbNotas2.Columns.Add("TBove", GetType(String))
        tbNotas2.Columns.Add("Corre", GetType(String))
        tbNotas2.Columns.Add("ISS", GetType(String))
        tbNotas2.Columns.Add("D_iss", GetType(String))
        tbNotas2.Columns.Add("IRRFC", GetType(String))
        tbNotas2.Columns.Add("Dirrc", GetType(String))
        tbNotas2.Columns.Add("Outra", GetType(String))
        tbNotas2.Columns.Add("DCout", GetType(String))
        tbNotas2.Columns.Add("IRRFD", GetType(String))
        tbNotas2.Columns.Add("Dirrd", GetType(String))
        tbNotas2.Columns.Add("TDesp", GetType(String))
        tbNotas2.Columns.Add("LPara", GetType(String))
        tbNotas2.Columns.Add("DClpa", GetType(String))
        tbNotas2.Columns.Add("NumOp", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbOper2)
        tbOper2.Columns.Add("Nota", GetType(String))
        tbOper2.Columns.Add("CV", GetType(String))
        tbOper2.Columns.Add("Mercado", GetType(String))
        tbOper2.Columns.Add("Vencimento", GetType(String))
        tbOper2.Columns.Add("Item.Ativo", GetType(String))
        tbOper2.Columns.Add("DayTrade", GetType(String))
        tbOper2.Columns.Add("Quantidade", GetType(String))
        tbOper2.Columns.Add("Vr.Operação", GetType(String))
        tbOper2.Columns.Add("DC", GetType(String))
        tbOper2.Columns.Add("Custo", GetType(String))
        tbOper2.Columns.Add("Data", GetType(String))
        tbOper2.Columns.Add("Preco", GetType(String))
        tbOper2.Columns.Add("DeOliva", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbNotaFu)
        tbNotaFu.Columns.Add("NNota", GetType(String))
        tbNotaFu.Columns.Add("Folha", GetType(String))
        tbNotaFu.Columns.Add("Pregao", GetType(String))
        tbNotaFu.Columns.Add("IRRF", GetType(String))
        tbNotaFu.Columns.Add("DCvop", GetType(String))
        tbNotaFu.Columns.Add("IRRFDay", GetType(String))
        tbNotaFu.Columns.Add("TaxaOpe", GetType(String))
        tbNotaFu.Columns.Add("TaxaReg", GetType(String))
        tbNotaFu.Columns.Add("TaxaEmo", GetType(String))
        tbNotaFu.Columns.Add("OutrosCu", GetType(String))
        tbNotaFu.Columns.Add("ISS", GetType(String))
        tbNotaFu.Columns.Add("AjustePos", GetType(String))
        tbNotaFu.Columns.Add("ComboAPos", GetType(String))
        tbNotaFu.Columns.Add("AjusteDay", GetType(String))
        tbNotaFu.Columns.Add("ComboADay", GetType(String))
        tbNotaFu.Columns.Add("VlrNegoc", GetType(String))
        tbNotaFu.Columns.Add("LabelVNe", GetType(String))
        tbNotaFu.Columns.Add("TotalDesp", GetType(String))
        tbNotaFu.Columns.Add("VlrLiqNota", GetType(String))
        tbNotaFu.Columns.Add("ComboVLN", GetType(String))
        tbNotaFu.Columns.Add("NumOp", GetType(String))
        ' The column order matches the array that ALIMENTAR_TABELA_tbItemAti adds: market,
        ' maturity, item, quantity, status, trade date.
        ds.Tables.Add(tbItemAt)
        tbItemAt.Columns.Add("Mercado", GetType(String))
        tbItemAt.Columns.Add("DataVenc", GetType(String))
        tbItemAt.Columns.Add("Item.Ativo", GetType(String))
        tbItemAt.Columns.Add("Quant", GetType(String))
        tbItemAt.Columns.Add("Posição", GetType(String))
        tbItemAt.Columns.Add("Dt.Pregão", GetType(String))
        ds.Tables.Add("tbVER_RL")
        tbVER_RL.Columns.Add("NNota", GetType(String))
        tbVER_RL.Columns.Add("NumOpNt", GetType(Integer))
        tbVER_RL.Columns.Add("NumOpOp", GetType(Integer))
        '
        ds.Tables.Add(tbDayTra)
        tbDayTra.Columns.Add("Ativo", GetType(String))
        tbDayTra.Columns.Add("QC", GetType(Integer))
        tbDayTra.Columns.Add("QV", GetType(Integer))
        tbDayTra.Columns.Add("QMenor", GetType(Integer))
        tbDayTra.Columns.Add("QCdt", GetType(Integer))
        tbDayTra.Columns.Add("QVdt", GetType(Integer))
        tbDayTra.Columns.Add("AjuPos", GetType(Integer))
        'Tabelas:
        ds.Tables.Add(tbRegist)
        tbRegist.Columns.Add("Descrição", GetType(String))
        tbRegist.Columns.Add("Posição", GetType(String))
        ds.Tables.Add(tbLPrejI)
        tbLPrejI.Columns.Add("Comum", GetType(String))
        tbLPrejI.Columns.Add("DayTr", GetType(String))
        tbLPrejI.Columns.Add("FII", GetType(String))
        ds.Tables.Add(tbLPrejF)
        tbLPrejF.Columns.Add("Comum", GetType(String))
        tbLPrejF.Columns.Add("DayTr", GetType(String))
        tbLPrejF.Columns.Add("FII", GetType(String))
        ds.Tables.Add(tbNoAdeq)
        tbNoAdeq.Columns.Add("NNota", GetType(String))
        tbNoAdeq.Columns.Add("BovFut", GetType(String))
        ds.Tables.Add(tbPosIni)
        tbPosIni.Columns.Add("CV", GetType(String))
        tbPosIni.Columns.Add("Mercado", GetType(String))
        tbPosIni.Columns.Add("Prazo", GetType(String))
        tbPosIni.Columns.Add("Item-Ati", GetType(String))
        tbPosIni.Columns.Add("Quantida", GetType(String))
        tbPosIni.Columns.Add("Vr-Posic", GetType(String))
        tbPosIni.Columns.Add("Vr-Medio", GetType(String))
        tbPosIni.Columns.Add("Dt.Pregão", GetType(String))
        ds.Tables.Add(tbPosFin)
        tbPosFin.Columns.Add("CV", GetType(String))
        tbPosFin.Columns.Add("Mercado", GetType(String))
        tbPosFin.Columns.Add("Prazo", GetType(String))
        tbPosFin.Columns.Add("Item.Ativo", GetType(String))
        tbPosFin.Columns.Add("Quantidade", GetType(String))
        tbPosFin.Columns.Add("Vr.Posic", GetType(String))
        tbPosFin.Columns.Add("Vr.Medio", GetType(String))
        tbPosFin.Columns.Add("Dt.Pregão", GetType(String))
        ds.Tables.Add(tbCartei)
        tbCartei.Columns.Add("Data", GetType(String))
        tbCartei.Columns.Add("CV", GetType(String))
        tbCartei.Columns.Add("Mercado", GetType(String))
        tbCartei.Columns.Add("Vencimento", GetType(String))
        tbCartei.Columns.Add("Item.Ativo", GetType(String))
        tbCartei.Columns.Add("Quantidade", GetType(String))
        tbCartei.Columns.Add("Vr.Posição", GetType(String))
        tbCartei.Columns.Add("Vr.Médio", GetType(String))
        ds.Tables.Add(tbAlugad)
        tbAlugad.Columns.Add("Acao", GetType(String))
        ds.Tables.Add(tbIRPago)
        tbIRPago.Columns.Add("Mes", GetType(String))
        tbIRPago.Columns.Add("IRPagoCo", GetType(String))
        tbIRPago.Columns.Add("IRPagoFI", GetType(String))
        ds.Tables.Add(tbDGrDes)
        tbDGrDes.Columns.Add("Data", GetType(String))
        tbDGrDes.Columns.Add("Descrição", GetType(String))
        tbDGrDes.Columns.Add("Valor", GetType(String))
        tbDGrDes.Columns.Add("Corr", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbDividR)
        tbDividR.Columns.Add("Tipo", GetType(String))
        tbDividR.Columns.Add("Data", GetType(String))
        tbDividR.Columns.Add("Descrição", GetType(String))
        tbDividR.Columns.Add("Debito", GetType(String))
        tbDividR.Columns.Add("Credito", GetType(String))
        tbDividR.Columns.Add("Saldo", GetType(String))
        tbDividR.Columns.Add("Corr", GetType(String))
        ds.Tables.Add(tbJurosR)
        tbJurosR.Columns.Add("Tipo", GetType(String))
        tbJurosR.Columns.Add("Data", GetType(String))
        tbJurosR.Columns.Add("Descrição", GetType(String))
        tbJurosR.Columns.Add("Debito", GetType(String))
        tbJurosR.Columns.Add("Credito", GetType(String))
        tbJurosR.Columns.Add("Saldo", GetType(String))
        tbJurosR.Columns.Add("Corr", GetType(String))
        ds.Tables.Add(tbAluguR)
        tbAluguR.Columns.Add("Tipo", GetType(String))
        tbAluguR.Columns.Add("Data", GetType(String))
        tbAluguR.Columns.Add("Descrição", GetType(String))
        tbAluguR.Columns.Add("Debito", GetType(String))
        tbAluguR.Columns.Add("Credito", GetType(String))
        tbAluguR.Columns.Add("Saldo", GetType(String))
        tbAluguR.Columns.Add("Corr", GetType(String))
        ds.Tables.Add(tbExtrat)
        tbExtrat.Columns.Add("Tipo", GetType(String))
        tbExtrat.Columns.Add("Data", GetType(String))
        tbExtrat.Columns.Add("Descrição", GetType(String))
        tbExtrat.Columns.Add("Debito", GetType(String))
        tbExtrat.Columns.Add("Credito", GetType(String))
        tbExtrat.Columns.Add("Saldo", GetType(String))
        tbExtrat.Columns.Add("Corr", GetType(String))
        ds.Tables.Add(tbDesMes)
        tbDesMes.Columns.Add("Mes", GetType(String))
        tbDesMes.Columns.Add("SomaDespesas", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbGIsent)
        tbGIsent.Columns.Add("MReferen", GetType(String))
        tbGIsent.Columns.Add("GIsento", GetType(String))
        ds.Tables.Add(tbIRRFon)
        tbIRRFon.Columns.Add("Mes", GetType(String))
        tbIRRFon.Columns.Add("IRRFComMes", GetType(String))
        tbIRRFon.Columns.Add("ComumMesAn", GetType(String))
        tbIRRFon.Columns.Add("ComumAComp", GetType(String))
        tbIRRFon.Columns.Add("IRRFDayMes", GetType(String))
        tbIRRFon.Columns.Add("DayTrMesAn", GetType(String))
        tbIRRFon.Columns.Add("DayTrAComp", GetType(String))
        tbIRRFon.Columns.Add("FIICompedo", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbIR_Mes)
        tbIR_Mes.Columns.Add("jan", GetType(String))
        tbIR_Mes.Columns.Add("fev", GetType(String))
        tbIR_Mes.Columns.Add("mar", GetType(String))
        tbIR_Mes.Columns.Add("abr", GetType(String))
        tbIR_Mes.Columns.Add("mai", GetType(String))
        tbIR_Mes.Columns.Add("jun", GetType(String))
        tbIR_Mes.Columns.Add("jul", GetType(String))
        tbIR_Mes.Columns.Add("ago", GetType(String))
        tbIR_Mes.Columns.Add("set", GetType(String))
        tbIR_Mes.Columns.Add("out", GetType(String))
        tbIR_Mes.Columns.Add("nov", GetType(String))
        tbIR_Mes.Columns.Add("dez", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbResulC)
        tbResulC.Columns.Add("Mês", GetType(String))
        tbResulC.Columns.Add("Outras Despesas", GetType(String))
        tbResulC.Columns.Add("À Vista Ação", GetType(String))
        tbResulC.Columns.Add("Opção", GetType(String))
        tbResulC.Columns.Add("Termo", GetType(String))
        tbResulC.Columns.Add("Futuro", GetType(String))
        tbResulC.Columns.Add("Soma Vis+Op+Te+Fu", GetType(String))
        tbResulC.Columns.Add("Prejuízo a Compensar", GetType(String))
        tbResulC.Columns.Add("Lucro/Prejuízo deste mês", GetType(String))
        ds.Tables.Add(tbResulD)
        tbResulD.Columns.Add("Mês", GetType(String))
        tbResulD.Columns.Add("À Vista Ação", GetType(String))
        tbResulD.Columns.Add("Opção", GetType(String))
        tbResulD.Columns.Add("Futuro", GetType(String))
        tbResulD.Columns.Add("Soma Vis+Opç+Fut", GetType(String))
        tbResulD.Columns.Add("Prejuízo a Compensar", GetType(String))
        tbResulD.Columns.Add("Lucro/Prejuízo deste mês", GetType(String))
        ds.Tables.Add(tbResuSF)
        tbResuSF.Columns.Add("FutC1", GetType(String))
        tbResuSF.Columns.Add("FutC2", GetType(String))
        tbResuSF.Columns.Add("FutCOu", GetType(String))
        tbResuSF.Columns.Add("FutD1", GetType(String))
        tbResuSF.Columns.Add("FutD2", GetType(String))
        tbResuSF.Columns.Add("FutDOu", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbIDevid)
        tbIDevid.Columns.Add("Mes", GetType(String))
        tbIDevid.Columns.Add("LucroComum", GetType(String))
        tbIDevid.Columns.Add("IR_Comum", GetType(String))
        tbIDevid.Columns.Add("+", GetType(String))
        tbIDevid.Columns.Add("LucroDayTrade", GetType(String))
        tbIDevid.Columns.Add("IR_DayTrade", GetType(String))
        tbIDevid.Columns.Add("=", GetType(String))
        tbIDevid.Columns.Add("SomaIRRF", GetType(String))
        tbIDevid.Columns.Add("IRRFDayTrade", GetType(String))
        tbIDevid.Columns.Add("IRRFComum", GetType(String))
        tbIDevid.Columns.Add("Imp_Renda_Pagar", GetType(String))
        ds.Tables.Add(tbRealiz)
        tbRealiz.Columns.Add("Data", GetType(String))
        tbRealiz.Columns.Add("Nota", GetType(String))
        tbRealiz.Columns.Add("Item.Ativo", GetType(String))
        tbRealiz.Columns.Add("Comum àVista", GetType(String))
        tbRealiz.Columns.Add("Comum Opção", GetType(String))
        tbRealiz.Columns.Add("Comum Termo", GetType(String))
        tbRealiz.Columns.Add("Comum Futuro", GetType(String))
        tbRealiz.Columns.Add(" ", GetType(String))
        tbRealiz.Columns.Add("DayTrade àVista", GetType(String))
        tbRealiz.Columns.Add("DayTrade Opção", GetType(String))
        tbRealiz.Columns.Add("DayTrade Futuro", GetType(String))
        ds.Tables.Add(tbRealSi)
        tbRealSi.Columns.Add("Data", GetType(String))
        tbRealSi.Columns.Add("Quant", GetType(String))
        tbRealSi.Columns.Add("Item.Ativo", GetType(String))
        tbRealSi.Columns.Add("Comum àVista", GetType(String))
        tbRealSi.Columns.Add("Comum Opção", GetType(String))
        tbRealSi.Columns.Add("Comum Termo", GetType(String))
        tbRealSi.Columns.Add("Comum Futuro", GetType(String))
        tbRealSi.Columns.Add(" ", GetType(String))
        tbRealSi.Columns.Add("DayTrade àVista", GetType(String))
        tbRealSi.Columns.Add("DayTrade Opção", GetType(String))
        tbRealSi.Columns.Add("DayTrade Futuro", GetType(String))
        'Tabelas:
        ds.Tables.Add(tbReali2)
        tbReali2.Columns.Add("Data", GetType(String))
        tbReali2.Columns.Add("Nota", GetType(String))
        tbReali2.Columns.Add("ItemAtivo", GetType(String))
        tbReali2.Columns.Add("ComumVista", GetType(String))
        tbReali2.Columns.Add("ComumOpcao", GetType(String))
        tbReali2.Columns.Add("ComumTermo", GetType(String))
        tbReali2.Columns.Add("CFuturo1", GetType(String))
        tbReali2.Columns.Add("CFuturo2", GetType(String))
        tbReali2.Columns.Add("CFuturoOu", GetType(String))
        tbReali2.Columns.Add(" ", GetType(String))
        tbReali2.Columns.Add("DayTradeVista", GetType(String))
        tbReali2.Columns.Add("DayTradeOpcao", GetType(String))
        tbReali2.Columns.Add("DTFuturo1", GetType(String))
        tbReali2.Columns.Add("DTFuturo2", GetType(String))
        tbReali2.Columns.Add("DTFuturoOu", GetType(String))
        ds.Tables.Add(tbFIIFun)
        tbFIIFun.Columns.Add("Mes", GetType(String))
        tbFIIFun.Columns.Add("LiqDoMes", GetType(String))
        tbFIIFun.Columns.Add("ResNegAnt", GetType(String))
        tbFIIFun.Columns.Add("BaseCalc", GetType(String))
        tbFIIFun.Columns.Add("PrejAComp", GetType(String))
        tbFIIFun.Columns.Add("AliqImpos", GetType(String))
        tbFIIFun.Columns.Add("ImposDevi", GetType(String))
        tbFIIFun.Columns.Add("SaldoIRRF", GetType(String))
        tbFIIFun.Columns.Add("IRRFdoMes", GetType(String))
        tbFIIFun.Columns.Add("IRRFaComp", GetType(String))
        tbFIIFun.Columns.Add("ImpAPagar", GetType(String))
        tbFIIFun.Columns.Add("ImposPago", GetType(String))
        ds.Tables.Add(tbDesemp)
        tbDesemp.Columns.Add("Compara", GetType(String))
        tbDesemp.Columns.Add("VistaCo", GetType(String))
        tbDesemp.Columns.Add("OpcaoCo", GetType(String))
        tbDesemp.Columns.Add("TermoCo", GetType(String))
        tbDesemp.Columns.Add("FuturCo", GetType(String))
        tbDesemp.Columns.Add("SomarCo", GetType(String))
        tbDesemp.Columns.Add("Vazio1", GetType(String))
        tbDesemp.Columns.Add("VistaDT", GetType(String))
        tbDesemp.Columns.Add("OpcaoDT", GetType(String))
        tbDesemp.Columns.Add("FuturDt", GetType(String))
        tbDesemp.Columns.Add("SomarDT", GetType(String))
        tbDesemp.Columns.Add("Vazio2", GetType(String))
        tbDesemp.Columns.Add("FII", GetType(String))
        tbAjuste.Columns.Add("Item", GetType(String))
        tbAjuste.Columns.Add("TipoOp", GetType(String))
        tbAjuste.Columns.Add("QtNaNo", GetType(String))
        tbAjuste.Columns.Add("CVNaNo", GetType(String))
        tbAjuste.Columns.Add("Venc", GetType(String))
    End Sub
    ''' <summary>
    ''' Removes the rows of the exercise tables while keeping their columns. The ds2 tables,
    ''' tbVER_RL, tbMovNet and tbSalNet keep their rows, and nothing is saved here.
    ''' </summary>
    Public Sub LIMPAR_TODAS_AS_TABELAS()
        tbAAA.Clear()
        tbLido.Clear()
        tbNoFoPr.Clear()
        tbCorFut.Clear()
        tbCentss.Clear()
        tbOdidep.Clear()
        tbLembre.Clear()
        tbDtExer.Clear()
        tbDGrDes.Clear()
        tbDividR.Clear()
        tbJurosR.Clear()
        tbAluguR.Clear()
        tbExtrat.Clear()
        tbDesMes.Clear()
        tbDGrid2.Clear()
        tbDG2Clo.Clear()
        tbDGriFu.Clear()
        tbDGFClo.Clear()
        tbNotas2.Clear()
        tbNotaFu.Clear()
        tbOper2.Clear()

        tbItemAt.Clear()
        tbRegist.Clear()
        ' tbReClon here is whichever clone VER_REGISTROS_LANCADOS created last.
        tbReClon.Clear()

        tbLPrejI.Clear()
        tbLPrejF.Clear()
        tbNoAdeq.Clear()
        tbPosIni.Clear()
        tbPosFin.Clear()
        tbIRPago.Clear()
        tbGIsent.Clear()
        tbIRRFon.Clear()
        tbIR_Mes.Clear()
        tbResulC.Clear()
        tbResulD.Clear()
        tbResuSF.Clear()
        tbIDevid.Clear()
        tbCartei.Clear()
        tbAlugad.Clear()
        tbRealiz.Clear()
        tbReali2.Clear()
        tbRealSi.Clear()
        tbFIIFun.Clear()
        tbDesemp.Clear()
        tbDayTra.Clear()
        tbAjuste.Clear()
        tbOpConv.Clear()
        tbNtConv.Clear()
        tbFuConv.Clear()
        tbNConva.Clear()
        tbNtVerm.Clear()
        tb1Odide.Clear()
        tb1Ilepa.Clear()
    End Sub
    ''' <summary>
    ''' Stamps each note listed in tbNtVerm. Every matching operation row gets column 12, and every
    ''' matching note row gets column 4, set to KR3 of sNumOdid, a value from the row and the note
    ''' number. A note missing its operations or its note row aborts the run, and so does a nonzero
    ''' iQ(0) on the re-check that follows. Returns "ok" on success and an empty string otherwise;
    ''' on failure the three working tables are restored from the Conv copies before saving.
    ''' </summary>
    Public Function DERC_SO_RASU() As String
        'Nesta rotina verifica se as notas pertencem à base de dados
        Dim str99 As String
        Dim i46, iX, i48, i49, i, iU, iS8, iS9 As Integer
        Dim iOpSite, iNtSite, iNdx2 As Integer
        Dim str47, str53, str54, sStrErr, sErrDet As String
        sStrErr = "nao"
        ' i46, i48 and i are resume positions in tbOper2, tbNotas2 and tbNotaFu, so a list ordered
        ' like the tables is matched with short scans.
        str99 = "" : sErrDet = "" : i46 = 0 : i48 = 0 : i = 0 : iNdx2 = 0
        str53 = "" : str54 = "não" : str47 = "nao"
        iCNtVerm = tbNtVerm.Rows.Count
        For i49 = 0 To iCNtVerm - 1
            str53 = tbNtVerm.Rows(i49).Item(0).ToString
            str54 = "nao"
            ' Relies on iCntOp, iCntNt2 and iCntNtFu from the last VER_REGISTROS_LANCADOS call.
            If iCntOp > 0 Then
                iNdx2 = 0
                ' Scans from the resume point. When the run of matching rows ends, i46 moves to
                ' the first row past it and the loop ends by setting its variable. Example: with
                ' i46 = 0, note 10 on rows 0 to 2 and another note on row 3, iNdx2 is 4 at row 3,
                ' so i46 becomes 3.
                For iOpSite = i46 To iCntOp - 1
                    iNdx2 = iNdx2 + 1
                    If str53 = tbOper2.Rows(iOpSite).Item(0).ToString Then
                        str54 = "sim"
                        tbOper2.Rows(iOpSite).Item(12) = BCcl.KR3(sNumOdid & ";" & tbOper2.Rows(iOpSite).Item(7).ToString & ";" & str53)
                    ElseIf str54 = "sim" Then
                        i46 = i46 + iNdx2 - 1
                        iOpSite = iCntOp - 1
                    End If
                Next iOpSite
                ' Fallback full scan for a note that does not appear after the resume point. Here
                ' i46 is set from the absolute position, iNdx2 - 1.
                If str54 = "nao" Then
                    iNdx2 = 0
                    For iU = 0 To iCntOp - 1
                        iNdx2 = iNdx2 + 1
                        If str53 = tbOper2.Rows(iU).Item(0).ToString Then
                            str54 = "sim"
                            tbOper2.Rows(iU).Item(12) = BCcl.KR3(sNumOdid & ";" & tbOper2.Rows(iU).Item(7).ToString & ";" & str53)
                        ElseIf str54 = "sim" Then
                            i46 = iNdx2 - 1
                            iU = iCntOp - 1
                        End If
                    Next iU
                End If
                ' A note with no operation rows is an error that jumps to the rollback with
                ' sErrDet set.
                If str54 = "nao" Then
                    sStrErr = "sim"
                    sErrDet = "O programa não achou as operações na nota de número " & str53 & ", por isso esta nota precisa ser apagada para depois reinseri-la. " & vbCrLf & "Acesse --> ""Adequar dados"" --> ""Apagar nota de corretagem"".  "
                    GoTo RetNoZe
                End If
            End If
            str47 = "nao"
            iS9 = 0 : iS8 = 0
            If iCntNt2 > 0 Then
                ' Searches for the note row from i48, and after a match i48 advances past it.
                ' Example: with i48 = 2 and the match on row 4, iS9 is 3, so the next search
                ' starts at row 5.
                For iNtSite = i48 To iCntNt2 - 1
                    iS9 = iS9 + 1
                    If str53 = tbNotas2.Rows(iNtSite).Item(0).ToString Then
                        tbNotas2.Rows(iNtSite).Item(4) = BCcl.KR3(sNumOdid & ";" & tbNotas2.Rows(iNtSite).Item(22).ToString & ";" & str53)
                        i48 = i48 + iS9
                        str47 = "sim"
                        ' Jumping to RetNota continues with the next tbNtVerm entry, skipping the
                        ' error lines.
                        GoTo RetNota
                    End If
                Next iNtSite
            End If
            If iCntNtFu > 0 Then
                ' When the note is not found among the non-futures notes from the resume point,
                ' the futures notes are scanned from i in the same way.
                For iNtSite = i To iCntNtFu - 1
                    iS8 = iS8 + 1
                    If str53 = tbNotaFu.Rows(iNtSite).Item(0).ToString Then
                        tbNotaFu.Rows(iNtSite).Item(4) = BCcl.KR3(sNumOdid & ";" & tbNotaFu.Rows(iNtSite).Item(20).ToString & ";" & str53)
                        i = i + iS8
                        str47 = "sim"
                        GoTo RetNota
                    End If
                Next iNtSite
            End If
            ' Both resumed scans failed, so each note table is scanned fully from row 0 and its
            ' resume point is reset.
            If str47 = "nao" Then
                If iCntNt2 > 0 Then
                    i48 = 0
                    iS9 = 0
                    For iX = 0 To iCntNt2 - 1
                        iS9 = iS9 + 1
                        If str53 = tbNotas2.Rows(iX).Item(0).ToString Then
                            tbNotas2.Rows(iX).Item(4) = BCcl.KR3(sNumOdid & ";" & tbNotas2.Rows(iX).Item(22).ToString & ";" & str53)
                            i48 = i48 + iS9
                            str47 = "sim"
                            GoTo RetNota
                        End If
                    Next iX
                End If
                If iCntNtFu > 0 Then
                    i = 0
                    iS8 = 0
                    For iX = 0 To iCntNtFu - 1
                        iS8 = iS8 + 1
                        If str53 = tbNotaFu.Rows(iX).Item(0).ToString Then
                            tbNotaFu.Rows(iX).Item(4) = BCcl.KR3(sNumOdid & ";" & tbNotaFu.Rows(iX).Item(20).ToString & ";" & str53)
                            i = i + iS8
                            str47 = "sim"
                            GoTo RetNota
                        End If
                    Next iX
                End If
            End If
            ' Reached only when no note row matched: the note has operations but no note row.
            sStrErr = "sim"
            sErrDet = "O programa não achou os dados da nota de número " & str53 & ", encontrou somente as operações desta nota, por isso esta nota precisa ser apagada para depois reinseri-la. " & vbCrLf & "Acesse --> ""Adequar dados"" --> ""Apagar nota de corretagem"".  "
            GoTo RetNoZe
RetNota:
        Next i49
        ' Clears the derived results, which also saves, before re-tallying, so the summary
        ' reflects the stamped values.
        Call LIMPAR_TABELAS_DE_RESULTADOS()
        VER_REGISTROS_LANCADOS()
        ' Success means no note reads as mode 0 after stamping. The temporary lists and the backup
        ' copies are then emptied.
        If iQ(0) = 0 Then
            F6SuaConta.LbFaltam.Text = "0"
            str99 = "ok"
            tbNtVerm.Clear()
            tbNConva.Clear()
            tbOpConv.Clear()
            tbNtConv.Clear()
            tbFuConv.Clear()
        Else
            sStrErr = "sim"
        End If

' Rollback target for both lookup errors and a failed re-check. Each working table is emptied and
' refilled from its Conv copy, the copies are cleared, the message is shown and the summary is
' rebuilt.
RetNoZe:
        If sStrErr = "sim" Then
            tbOper2.Clear()
            Dim i80 = tbOpConv.Rows.Count
            Dim i113, i114, i115 As Integer
            If i80 > 0 Then
                For i113 = 0 To i80 - 1
                    tbOper2.Rows.Add(tbOpConv.Rows(i113).ItemArray())
                Next i113
            End If
            tbOpConv.Clear()
            tbNotas2.Clear()
            Dim i81 = tbNtConv.Rows.Count
            If i81 > 0 Then
                For i114 = 0 To i81 - 1
                    tbNotas2.Rows.Add(tbNtConv.Rows(i114).ItemArray())
                Next i114
            End If
            tbNtConv.Clear()
            tbNotaFu.Clear()
            Dim i82 = tbFuConv.Rows.Count
            If i82 > 0 Then
                For i115 = 0 To i82 - 1
                    tbNotaFu.Rows.Add(tbFuConv.Rows(i115).ItemArray())
                Next i115
            End If
            tbFuConv.Clear()
            MsgBox(sErrDet & vbCrLf & vbCrLf & "O procedimento de convalidação foi interrompido!!! " & vbCrLf & "Os arquivos voltaram para a mesma situação anterior à convalidação. ", MsgBoxStyle.Information, "Convalidando operações")
            VER_REGISTROS_LANCADOS()
        End If
        ' Saves in both outcomes, still subject to the row-count check in WRITE_XML_NO_ARQUIVO.
        Call WRITE_XML_NO_ARQUIVO()
        Return str99
    End Function
    ''' <summary>
    ''' Maps sMMer to a market key by prefix (InStr = 1 means the text starts with it; "FUTURO"
    ''' needs an exact match). It then looks for the first tbItemAt row with that market and the
    ''' item sMIte; TERMO rows must also match maturity sMDtV and trade date sMDtP. Returns "sim"
    ''' and sets iPosIA, or returns "nao". The VISTA fallback empties sMDtV, so new cash-market rows
    ''' carry no maturity.
    ''' </summary>
    Public Function PROCURAR_NA_TABELA_tbItemAt() As String
        Dim iu1 As Integer
        PROCURAR_NA_TABELA_tbItemAt = "nao"
        sProcurM = ""
        If sMMer = "FUTURO" Then
            sProcurM = "FUTURO"
        ElseIf InStr(sMMer, "OPCAO DE COMPRA") = 1 Then
            sProcurM = "OPCAO DE COMPRA"
        ElseIf InStr(sMMer, "OPCAO DE VENDA") = 1 Then
            sProcurM = "OPCAO DE VENDA"
        ElseIf InStr(sMMer, "TERMO") = 1 Then
            sProcurM = "TERMO"
        Else
            sProcurM = "VISTA"
            sMDtV = ""
        End If
        iCntIA = tbItemAt.Rows.Count
        If iCntIA > 0 Then
            For iu1 = 0 To iCntIA - 1
                ' Market and item are compared as exact strings, so spacing or accents must match
                ' what was stored.
                If tbItemAt.Rows(iu1).Item(0).ToString = sProcurM AndAlso tbItemAt.Rows(iu1).Item(2).ToString = sMIte Then
                    If sProcurM = "TERMO" Then
                        If tbItemAt.Rows(iu1).Item(1).ToString = sMDtV Then
                            If tbItemAt.Rows(iu1).Item(5).ToString = sMDtP Then
                                PROCURAR_NA_TABELA_tbItemAt = "sim"
                                iPosIA = iu1
                                iu1 = iCntIA - 1
                            End If
                        End If
                    Else
                        PROCURAR_NA_TABELA_tbItemAt = "sim"
                        iPosIA = iu1
                        ' Forcing the loop variable to its end keeps the first match.
                        iu1 = iCntIA - 1
                    End If
                End If
            Next iu1
        End If
    End Function
    ''' <summary>
    ''' Applies the staged movement to tbItemAt. An existing row gets the signed quantity added and
    ''' its status reset by sign. Otherwise a new row is added with the quantity as given and a
    ''' status taken from sMPos. Example: a row holding 300 with sMQtd "-300" ends at 0 and becomes
    ''' "x", or "encerrado" for TERMO. The staging fields are cleared at the end, so each call needs
    ''' fresh values.
    ''' </summary>
    Public Sub ALIMENTAR_TABELA_tbItemAti()
        If PROCURAR_NA_TABELA_tbItemAt() = "sim" Then
            ' Column 3 holds text formatted with "###,###,##0". Reading it back with CInt depends
            ' on the current culture accepting that group separator.
            Dim qt1 As Integer = CInt(tbItemAt.Rows(iPosIA).Item(3))
            qt1 = qt1 + CInt(sMQtd)
            tbItemAt.Rows(iPosIA).Item(3) = Format(CDbl(qt1), "###,###,##0")  'ALTERANDO A QUANTIDADE
            If qt1 > 0 Then
                tbItemAt.Rows(iPosIA).Item(4) = "comprado"
                If sProcurM = "TERMO" Then
                    tbItemAt.Rows(iPosIA).Item(4) = "aberto"
                End If
            ElseIf qt1 < 0 Then
                tbItemAt.Rows(iPosIA).Item(4) = "vendido"
                If sProcurM = "TERMO" Then
                    tbItemAt.Rows(iPosIA).Item(4) = "Erro - vendido"
                End If
            Else
                tbItemAt.Rows(iPosIA).Item(4) = "x"
                If sProcurM = "TERMO" Then
                    tbItemAt.Rows(iPosIA).Item(4) = "encerrado"
                End If
            End If
        Else
            Dim sQtdx As String = Format(CDbl(sMQtd), "###,###,##0")
            Dim sMPosP As String
            ' A new row's status comes from the position letter, not from the sign of sMQtd: "C"
            ' opens the position, "V" marks it sold and anything else is flat.
            If sMPos = "C" Then
                sMPosP = "comprado"
                If sProcurM = "TERMO" Then
                    sMPosP = "aberto"
                End If
            ElseIf sMPos = "V" Then
                sMPosP = "vendido"
                If sProcurM = "TERMO" Then
                    sMPosP = "Erro - vendido"
                End If
            Else
                sMPosP = "x"
            End If
            tbItemAt.Rows.Add(New Object() {sProcurM, sMDtV, sMIte, sQtdx, sMPosP, sMDtP})
        End If
        sMPos = "" : sMMer = "" : sMIte = "" : sMQtd = "" : sMDtV = "" : sMDtP = ""
    End Sub
    ''' <summary>
    ''' Rewrites tbItemAt physically in the order Mercado descending, then Item.Ativo ascending, and
    ''' then saves ds. With the market names used here, descending order puts VISTA first, then
    ''' TERMO, OPCAO DE VENDA and OPCAO DE COMPRA, with FUTURO last.
    ''' </summary>
    Public Sub ORDENAR_TABELA_ITENS_ATIVOS()
        Dim iuu, Suu As Integer
        iCntIA = tbItemAt.Rows.Count
        If iCntIA > 0 Then
            tbAClone = tbItemAt.Clone
            tbAClone.Clear()
            ' The grid on F3ItemAtivos is bound to tbItemAt, and the DefaultView keeps this sort
            ' after the method returns.
            F3ItemAtivos.DGV.DataSource = tbItemAt
            tbItemAt.DefaultView.Sort = "Mercado DESC, Item.Ativo ASC"
            Dim I10 As Integer = 0
            Dim aV1(5) As String
            For iuu = 0 To iCntIA - 1
                I10 = 0
                Do While I10 < 6
                    ' Reads the six columns through the sorted view into aV1. Rows.Add copies the
                    ' values, so one array serves every row.
                    aV1(I10) = tbItemAt.DefaultView(iuu)(I10).ToString
                    I10 = I10 + 1
                Loop
                tbAClone.Rows.Add(aV1)
            Next iuu

            ' Clearing the table and re-adding the rows from the copy makes Rows(n) follow the
            ' sorted order.
            tbItemAt.Clear()
            iCntIA = tbAClone.Rows.Count
            For Suu = 0 To iCntIA - 1
                tbItemAt.Rows.Add(tbAClone.Rows(Suu).ItemArray())
            Next Suu
            tbAClone.Clear()
            ' This save does not go through the row-count check in WRITE_XML_NO_ARQUIVO.
            ds.WriteXml(strFilename)
        End If
    End Sub
    ''' <summary>
    ''' Returns a result code. "1": the previous year's file is missing. "2": its tbLPrejF has no
    ''' rows. "3": an open TERMO or option position there has no maturity or matured before 1
    ''' January of AnoExerc. "4": it has no final position. "5": success. " - ii": any exception.
    ''' The previous file is ArqSelAn in the same investor folder under year AnoExerc - 1.
    ''' </summary>
    Public Function IMPORTAR_POSICAO_INICIAL() As String
        'Importa a última Posição Final do ano anterior
        Dim sMIim As String = " - ii"
        Dim Pu1 As Integer
        AnoExeAn = CStr(CInt(AnoExerc) - 1)
        strFilenameAnt = "C:\TaltaZo\" & Investidor & "\" & AnoExeAn & "\" & ArqSelAn
        Try
            If Dir(strFilenameAnt) = "" Then
                sMIim = "1"
                GoTo RetPoIn
            Else
                ' Loading tbLPrejF only tests that the previous exercise has results; the rows are
                ' discarded again.
                tbLPrejF.Clear()
                tbLPrejF.ReadXml(strFilenameAnt)
                iCntPreF = tbLPrejF.Rows.Count
                If iCntPreF = 0 Then
                    sMIim = "2"
                    GoTo RetPoIn
                End If
                tbLPrejF.Clear()
                tbPosFin.Clear()
                tbPosFin.ReadXml(strFilenameAnt)
            End If
            iCntPosF = tbPosFin.Rows.Count
            If iCntPosF > 0 Then
                Dim sPrTL As String = "não"
                For Pu1 = 0 To iCntPosF - 1
                    sMMer = tbPosFin.Rows(Pu1).Item(1).ToString
                    sMDtV = tbPosFin.Rows(Pu1).Item(2).ToString
                    ' TERMO rows and rows whose market starts with "OPCAO" are checked. One bad
                    ' row is enough for code "3", and nothing has been changed at that point.
                    If sMMer = "TERMO" Or InStr(sMMer, "OPCAO") = 1 Then
                        If sMDtV = "" Then
                            sPrTL = "sim"
                        Else
                            If CDate(sMDtV) < CDate("01/01/" & AnoExerc) Then sPrTL = "sim"
                        End If
                    End If
                Next Pu1
                If sPrTL = "sim" Then
                    sMIim = "3"
                    GoTo RetPoIn
                End If
            End If
            ' Undoes an earlier import: each current tbPosIni row is fed back with its quantity
            ' negated, cancelling its effect on tbItemAt, before tbPosIni is cleared. Example: an
            ' imported 200 becomes sMQtd "-200".
            iCntPI = tbPosIni.Rows.Count
            If iCntPI > 0 Then
                For Pu1 = 0 To iCntPI - 1
                    sMPos = tbPosIni.Rows(Pu1).Item(0).ToString
                    sMMer = tbPosIni.Rows(Pu1).Item(1).ToString
                    sMDtV = tbPosIni.Rows(Pu1).Item(2).ToString
                    sMIte = tbPosIni.Rows(Pu1).Item(3).ToString
                    sMQtd = CStr(-1 * CDbl(tbPosIni.Rows(Pu1).Item(4)))
                    sMDtP = tbPosIni.Rows(Pu1).Item(7).ToString
                    Call ALIMENTAR_TABELA_tbItemAti()
                Next Pu1
            End If
            tbPosIni.Clear()
            ' Code "4" is returned after the undo above, so the old initial position is already
            ' gone.
            If iCntPosF = 0 Then
                sMIim = "4"
                GoTo RetPoIn
            End If
            Dim sVr4, sVr5 As String
            For Pu1 = 0 To iCntPosF - 1
                sMMer = tbPosFin.Rows(Pu1).Item(1).ToString
                sMDtV = tbPosFin.Rows(Pu1).Item(2).ToString
                sMPos = tbPosFin.Rows(Pu1).Item(0).ToString
                sMIte = tbPosFin.Rows(Pu1).Item(3).ToString
                sMQtd = tbPosFin.Rows(Pu1).Item(4).ToString
                sVr4 = tbPosFin.Rows(Pu1).Item(5).ToString
                If sMMer = "FUTURO" Then
                    sVr5 = ""
                Else
                    ' The average price is the position value divided by the quantity, negated,
                    ' with two decimals: value -1500 and quantity 100 give 15.00, with the decimal
                    ' separator of the culture. A zero quantity makes the division infinite, so
                    ' CDec throws and the Catch returns " - ii", keeping the rows added so far.
                    ' FUTURO rows get no average.
                    sVr5 = CDec(CDbl(sVr4) / CDbl(sMQtd) * -1).ToString("N2")
                End If
                sMDtP = tbPosFin.Rows(Pu1).Item(7).ToString
                ' Each final row becomes an initial row with the same column order and is applied
                ' to tbItemAt.
                tbPosIni.Rows.Add(New Object() {sMPos, sMMer, sMDtV, sMIte, sMQtd, sVr4, sVr5, sMDtP})
                Call ALIMENTAR_TABELA_tbItemAti()
            Next Pu1
            sMIim = "5"
RetPoIn:
        Catch ex As Exception
            ' Every exception type ends up as the same " - ii" code.
            sMIim = " - ii"
        End Try
        Return sMIim
    End Function
    ''' <summary>
    ''' Returns "1" if the previous year's file is missing, "2" if its tbLPrejF is empty, a success
    ''' sentence after copying, or " - ii" on an exception. Only the three columns of the first row
    ''' (Comum, DayTr, FII) are copied into the cleared tbLPrejI.
    ''' </summary>
    Public Function IMPORTAR_PREJUIZOS_A_COMPENSAR() As String
        'Importa os Prejuízos a Compensar do ano anterior
        AnoExeAn = CStr(CInt(AnoExerc) - 1)
        strFilenameAnt = "C:\TaltaZo\" & Investidor & "\" & AnoExeAn & "\" & ArqSelAn
        Try
            If Dir(strFilenameAnt) = "" Then
                Return "1"
            End If
            tbLPrejF.Clear()
            tbLPrejF.ReadXml(strFilenameAnt)
            iCntPreF = tbLPrejF.Rows.Count
            If iCntPreF = 0 Then
                Return "2"
            End If
            tbLPrejI.Clear()
            tbLPrejI.Rows.Add(New Object() {tbLPrejF.Rows(0).Item(0).ToString, tbLPrejF.Rows(0).Item(1).ToString,
                                            tbLPrejF.Rows(0).Item(2).ToString})
            tbLPrejF.Clear()
            Return "Os Prejuízos a Compensar foram importados com sucesso. "
        Catch ex As Exception
            Return " - ii"
        End Try
    End Function
    ''' <summary>
    ''' Empties the derived result tables, including tbPosFin and tbLPrejF, and then saves through
    ''' WRITE_XML_NO_ARQUIVO. DERC_SO_RASU calls it before rebuilding the summary.
    ''' </summary>
    Public Sub LIMPAR_TABELAS_DE_RESULTADOS()
        tbLPrejF.Clear()
        tbPosFin.Clear()
        tbGIsent.Clear()
        tbResulC.Clear()
        tbResulD.Clear()
        tbResuSF.Clear()
        tbIDevid.Clear()
        tbCartei.Clear()
        tbRealiz.Clear()
        tbReali2.Clear()
        tbRealSi.Clear()
        tbFIIFun.Clear()
        tbDesemp.Clear()
        tbIRRFon.Clear()
        tbIR_Mes.Clear()
        Call WRITE_XML_NO_ARQUIVO()
    End Sub
    ''' <summary>
    ''' Replaces each listed accented letter with its base letter, one Replace per character;
    ''' characters not listed pass through unchanged. Example: "Opção" becomes "Opcao".
    ''' </summary>
    Public Function REMOVE_ACENTOS(ByVal sPalavra As String) As String
        'Remove acentuações
        REMOVE_ACENTOS = sPalavra
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ã", "a")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ã", "A")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("õ", "o")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Õ", "O")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ñ", "n")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ñ", "N")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("â", "a")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Â", "A")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ê", "e")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ê", "E")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("î", "i")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Î", "I")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ô", "o")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ô", "O")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("û", "u")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Û", "U")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ä", "a")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ä", "A")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ë", "e")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ë", "E")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ï", "i")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ï", "I")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ö", "o")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ö", "O")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ü", "u")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ü", "U")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("á", "a")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Á", "A")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("é", "e")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("É", "E")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("í", "i")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Í", "I")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ó", "o")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ó", "O")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ú", "u")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ú", "U")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("à", "a")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("À", "A")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("è", "e")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("È", "E")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ì", "i")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ì", "I")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ò", "o")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ò", "O")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ù", "u")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ù", "U")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ý", "y")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ý", "Y")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ÿ", "y")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("ç", "c")
        REMOVE_ACENTOS = REMOVE_ACENTOS.Replace("Ç", "C")
    End Function
    ''' <summary>
    ''' Source and destination are the same exercise folder, so the backup is written next to
    ''' ArqSelec as "aa_Backup_de_" plus its name and is overwritten on each call. Example: "x.xml"
    ''' gives "aa_Backup_de_x.xml".
    ''' </summary>
    Public Sub FAZER_BACKUP()
        'Realiza backup dos dados do Exercício
        Dim sDirBase, sDirBas8 As String
        sDirBase = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\"
        sDirBas8 = "C:\TaltaZo\" & Investidor & "\" & AnoExerc & "\"
        Call COPIAR_ARQUIVO(sDirBase, sDirBas8, True)
    End Sub
    ''' <summary>
    ''' Both paths are joined to file names by plain concatenation, so each must end with a path
    ''' separator. Only the file ArqSelec is copied, not the folder's contents. Throws
    ''' DirectoryNotFoundException when the source folder or the destination's parent is missing,
    ''' and creates the destination folder itself when needed.
    ''' </summary>
    Public Sub COPIAR_ARQUIVO(ByVal CaminhoOrigem As String, ByVal CaminhoDestino As String, Optional ByVal Sobrepor As Boolean = True)
        'Copia arquivo de uma pasta para outra
        Dim DirOrigem As New DirectoryInfo(CaminhoOrigem)
        Dim DirDestino As New DirectoryInfo(CaminhoDestino)
        If DirOrigem.Exists Then
            If Not DirDestino.Parent.Exists Then
                Throw New DirectoryNotFoundException("O diretório de destino não existe:  " & DirDestino.FullName)
            Else
                If Not DirDestino.Exists Then
                    DirDestino.Create()
                End If
                ' Sobrepor True overwrites an existing backup. False keeps an existing backup and
                ' copies only when none exists.
                If Sobrepor Then
                    File.Copy(CaminhoOrigem & ArqSelec, CaminhoDestino & "aa_Backup_de_" & ArqSelec, True)
                Else
                    If Not File.Exists(CaminhoDestino & "aa_Backup_de_" & ArqSelec) Then
                        File.Copy(CaminhoOrigem & ArqSelec, CaminhoDestino & "aa_Backup_de_" & ArqSelec, False)
                    End If
                End If
            End If
        Else
            Throw New DirectoryNotFoundException("O diretório origem não existe:  " & DirOrigem.FullName)
        End If
    End Sub
    ''' <summary>
    ''' Fixed OK-only message; no state is changed.
    ''' </summary>
    Public Sub MENSAGEM_NAO_EXECUTOU_NAO_CONVALIDOU()
        MsgBox("Não foi possível executar, pois há relatórios incompletos." & vbCrLf & vbCrLf &
                      "Convalide os registro das operações." & vbCrLf & vbCrLf &
                      "No menu, acesse --> ""Exercício"" --> ""Usar créditos para convalidar ..."".",
                      MsgBoxStyle.OkOnly,
                      "Há registros de operações não convalidadas (sem créditos)")
    End Sub
    ''' <summary>
    ''' sQlqCois is appended to the message and then emptied, so extra detail set by a caller is
    ''' shown only once.
    ''' </summary>
    Public Sub MENSAGEM_SOBRE_CUTEPDFWRITER()
        MessageBox.Show("É necessário ter instalado no computador o ""CutePDF Writer"", um programa que converte arquivos para PDF, e que poderá ser baixado da Internet gratuitamente. " & vbCrLf & sQlqCois, "Printing error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        sQlqCois = ""
    End Sub
    ''' <summary>
    ''' Returns the first non-null SerialNumber from a WMI query over Win32_PhysicalMedia. If no
    ''' medium reports a serial, the function ends without a Return and yields Nothing.
    ''' </summary>
    Public Function GetHDSerial() As String
        On Error GoTo PathError
        Err.Clear()
' Normal flow reaches this label first with Err.Number 0 and falls through. Any later error jumps
' back here, and the nonzero number makes the function return "Erro".
PathError:
        If Err.Number Then
            Err.Clear()
            Return ("Erro")
        End If

        Dim searcherDrive As _
            New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
        Dim oDrive As ManagementObject
        For Each oDrive In searcherDrive.Get()
            If Not oDrive("SerialNumber") Is Nothing Then
                Return (oDrive("SerialNumber").ToString())
            End If
        Next

    End Function
    ''' <summary>
    ''' Reads VolumeSerialNumber of the logical disk whose DeviceID is the letter plus ":"; for
    ''' example "D" builds deviceid="D:". Any error, including a disk that reports no serial,
    ''' returns "Erro" through the same label scheme as GetHDSerial.
    ''' </summary>
    Public Function GetVolumeSerial(ByVal strDriveLetter As String) As String
        On Error GoTo NoVolume
        Err.Clear()
NoVolume:
        If Err.Number Then
            Err.Clear()
            Return ("Erro")
        End If

        ' In VB a Nothing string equals "", so an empty or missing letter falls back to "C".
        If strDriveLetter = "" Or strDriveLetter Is Nothing Then
            strDriveLetter = "C"
        End If

        Dim oDrive As New ManagementObject( _
              "win32_logicaldisk.deviceid=""" & strDriveLetter & ":""")
        oDrive.Get()
        Return (oDrive("VolumeSerialNumber").ToString())
    End Function
End Module
