<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents LbDtdma As System.Windows.Forms.Label
    Friend WithEvents TBAno As System.Windows.Forms.TextBox
    Friend WithEvents TBMes As System.Windows.Forms.TextBox
    Friend WithEvents TBDia As System.Windows.Forms.TextBox
    Friend WithEvents TBoxNFo As System.Windows.Forms.TextBox
    Friend WithEvents LbFolhas As System.Windows.Forms.Label
    Friend WithEvents TBoxNN As System.Windows.Forms.TextBox
    Friend WithEvents LbNuNota As System.Windows.Forms.Label
    Friend WithEvents LbDtPreg As System.Windows.Forms.Label
    Friend WithEvents lbOperacoes As System.Windows.Forms.Label
    Friend WithEvents labItem As System.Windows.Forms.Label
    Friend WithEvents LbAviso2 As System.Windows.Forms.Label
    Friend WithEvents CBoxVencimento As System.Windows.Forms.ComboBox
    Friend WithEvents LbAviso1 As System.Windows.Forms.Label
    Friend WithEvents LbPrazo As System.Windows.Forms.Label
    Friend WithEvents DGVFut As System.Windows.Forms.DataGridView
    Friend WithEvents CBoxMercadoria As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxDTr As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents CBoxDC1 As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxCV As System.Windows.Forms.ComboBox
    Friend WithEvents TBoxQuant As System.Windows.Forms.TextBox
    Friend WithEvents TBoxOpAju As System.Windows.Forms.TextBox
    Friend WithEvents labDC As System.Windows.Forms.Label
    Friend WithEvents labValorOp As System.Windows.Forms.Label
    Friend WithEvents labQuant As System.Windows.Forms.Label
    Friend WithEvents labDayT As System.Windows.Forms.Label
    Friend WithEvents labCV As System.Windows.Forms.Label
    Friend WithEvents btnApagarOper As System.Windows.Forms.Button
    Friend WithEvents LbNumOP As System.Windows.Forms.Label
    Friend WithEvents TBoxPreco As System.Windows.Forms.TextBox
    Friend WithEvents LbDayTr As System.Windows.Forms.Label
    Friend WithEvents TBoxTaxa As System.Windows.Forms.TextBox
    Friend WithEvents LbTaxa As System.Windows.Forms.Label
    Friend WithEvents PaComoFa As System.Windows.Forms.Panel
    Friend WithEvents lbExplicativo3 As System.Windows.Forms.Label
    Friend WithEvents lbComoFa As System.Windows.Forms.Label
    Friend WithEvents lbOQueE As System.Windows.Forms.Label
    Friend WithEvents lbExplicativo2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LbPosicao As System.Windows.Forms.Label
    Friend WithEvents btnEsq As System.Windows.Forms.Button
    Friend WithEvents btnDir As System.Windows.Forms.Button
    Friend WithEvents LbPisca As System.Windows.Forms.Label
    Friend WithEvents CBoxNNot As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeletar As System.Windows.Forms.Button
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents lbNotasSalvas As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LbEAqui As System.Windows.Forms.Label
    Friend WithEvents btnClique As System.Windows.Forms.Button
    Friend WithEvents LbExemplo As System.Windows.Forms.Label
    Friend WithEvents btnProcurarArquivo As System.Windows.Forms.Button
    Friend WithEvents TBoxArquivo As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LbEndereco As System.Windows.Forms.Label
    Friend WithEvents btnFiltrarDados As System.Windows.Forms.Button
    Friend WithEvents lbExplicativo1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRegistros As System.Windows.Forms.Button
    Friend WithEvents btnFuturo As System.Windows.Forms.Button
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents btnSalvarNota As System.Windows.Forms.Button
    Friend WithEvents btnItemAtivo As System.Windows.Forms.Button
    Friend WithEvents PanelOpen As System.Windows.Forms.Panel
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btnFechaT As System.Windows.Forms.Button
    Friend WithEvents Lb1 As System.Windows.Forms.Label
    Friend WithEvents DGVOpen As System.Windows.Forms.DataGridView
    Friend WithEvents LbAviso As System.Windows.Forms.Label
    Friend WithEvents TBTotalDes As System.Windows.Forms.TextBox
    Friend WithEvents TBAjusteDay As System.Windows.Forms.TextBox
    Friend WithEvents TBAjustePos As System.Windows.Forms.TextBox
    Friend WithEvents TBISS As System.Windows.Forms.TextBox
    Friend WithEvents TBOutrosCu As System.Windows.Forms.TextBox
    Friend WithEvents TBTaxaEmo As System.Windows.Forms.TextBox
    Friend WithEvents TBTaxaReg As System.Windows.Forms.TextBox
    Friend WithEvents TBTaxaOpe As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFDay As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRF As System.Windows.Forms.TextBox
    Friend WithEvents TBVrNegoc As System.Windows.Forms.TextBox
    Friend WithEvents TBVrLiqNota As System.Windows.Forms.TextBox
    Friend WithEvents LbAjusPos As System.Windows.Forms.Label
    Friend WithEvents CBVrLiqNota As System.Windows.Forms.ComboBox
    Friend WithEvents LbTotalDesp As System.Windows.Forms.Label
    Friend WithEvents LbISS As System.Windows.Forms.Label
    Friend WithEvents LbOutrosCus As System.Windows.Forms.Label
    Friend WithEvents LbAjusDay As System.Windows.Forms.Label
    Friend WithEvents LbTotalLiqNt As System.Windows.Forms.Label
    Friend WithEvents LbTaxasBMF As System.Windows.Forms.Label
    Friend WithEvents LbVrNegocios As System.Windows.Forms.Label
    Friend WithEvents LbTaxaRegistro As System.Windows.Forms.Label
    Friend WithEvents LbTaxaOper As System.Windows.Forms.Label
    Friend WithEvents LbIRRFDay As System.Windows.Forms.Label
    Friend WithEvents LbIRRF As System.Windows.Forms.Label
    Friend WithEvents LbControle As System.Windows.Forms.Label
    Friend WithEvents LbD As System.Windows.Forms.Label
    Friend WithEvents btnVerde As System.Windows.Forms.Button
    Friend WithEvents LbTotDesp As System.Windows.Forms.Label
    Friend WithEvents LbVrNeg As System.Windows.Forms.Label
    Friend WithEvents LbContr As System.Windows.Forms.Label
    Friend WithEvents TBControle As System.Windows.Forms.TextBox
    Friend WithEvents LbExplica1 As System.Windows.Forms.Label
    Friend WithEvents LbNtViol As System.Windows.Forms.Label
    Friend WithEvents btnAssistente As System.Windows.Forms.Button
    Friend WithEvents btnTermos As System.Windows.Forms.Button
    Friend WithEvents btnAcoes As System.Windows.Forms.Button
    Friend WithEvents btnOpcoes As System.Windows.Forms.Button
    Friend WithEvents lbMerca As System.Windows.Forms.Label
    Friend WithEvents LbParaAl As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnRelacao As System.Windows.Forms.Button
    Friend WithEvents btnFechaP As System.Windows.Forms.Button
    Friend WithEvents LbSeOPro As System.Windows.Forms.Label
    Friend WithEvents btnApura As System.Windows.Forms.Button
    Friend WithEvents LbEsteRo As System.Windows.Forms.Label
    Friend WithEvents btnParaQ As System.Windows.Forms.Button
    Friend WithEvents LbParaQ As System.Windows.Forms.Label
    Friend WithEvents btnVerLinha As System.Windows.Forms.Button
    Friend WithEvents PaLinhas As System.Windows.Forms.Panel
    Friend WithEvents LbOConte As System.Windows.Forms.Label
    Friend WithEvents LbNumero As System.Windows.Forms.Label
    Friend WithEvents LBLinha As System.Windows.Forms.ListBox
    Friend WithEvents btnFecPa As System.Windows.Forms.Button
    Friend WithEvents btnBOV As System.Windows.Forms.Button
    Friend WithEvents btAnalis As System.Windows.Forms.Button
    Friend WithEvents lbDica As System.Windows.Forms.Label
    Friend WithEvents lbVermelho As System.Windows.Forms.Label
    Friend WithEvents LbDica2 As System.Windows.Forms.Label
    Friend WithEvents CBLimparCampos As System.Windows.Forms.CheckBox
    Friend WithEvents btnDica As System.Windows.Forms.Button
    Friend WithEvents LbAjuDay As System.Windows.Forms.Label
    Friend WithEvents LbAjuPos As System.Windows.Forms.Label
    Friend WithEvents btnAlt As System.Windows.Forms.Button
    Friend WithEvents LbDifer As System.Windows.Forms.Label
    Friend WithEvents BoxIRRF1 As System.Windows.Forms.CheckBox
    Friend WithEvents TBTotCustos As System.Windows.Forms.TextBox
    Friend WithEvents LbCustosNota As System.Windows.Forms.Label
    Friend WithEvents btnCustos As System.Windows.Forms.Button
    Friend WithEvents LbVendOp As System.Windows.Forms.Label
    Friend WithEvents TBVendOp As System.Windows.Forms.TextBox
    Friend WithEvents LbCompOp As System.Windows.Forms.Label
    Friend WithEvents TBCompOp As System.Windows.Forms.TextBox
    Friend WithEvents btnOpcao As System.Windows.Forms.Button
    Friend WithEvents LbLP As System.Windows.Forms.Label
    Friend WithEvents TBoxLP As System.Windows.Forms.TextBox
    Friend WithEvents btnLP As System.Windows.Forms.Button
    Friend WithEvents btnLocal As System.Windows.Forms.Button
    Friend WithEvents TBPalavra As System.Windows.Forms.TextBox
    Friend WithEvents btnVoltar As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents LbProcur As System.Windows.Forms.Label
    Friend WithEvents btnGrava As System.Windows.Forms.Button
    Friend WithEvents dgvC As System.Windows.Forms.DataGridView
    Friend WithEvents LbExpli1 As System.Windows.Forms.Label
    Friend WithEvents LbTitulo As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnEsquema As System.Windows.Forms.Button
    Friend WithEvents LbProcu1 As System.Windows.Forms.Label
    Friend WithEvents LbCont As System.Windows.Forms.Label
    Friend WithEvents LbCoInse As System.Windows.Forms.Label
    Friend WithEvents CBCoInse As System.Windows.Forms.ComboBox
    Friend WithEvents btCoInse As System.Windows.Forms.Button
    Friend WithEvents btnsufixar As System.Windows.Forms.Button
    Friend WithEvents btnProvi As System.Windows.Forms.Button
    Friend WithEvents lbCliAlt As System.Windows.Forms.Label
    Friend WithEvents LbTotalL As System.Windows.Forms.Label
    Friend WithEvents LbExpli2 As System.Windows.Forms.Label
    Friend WithEvents LbEsq As System.Windows.Forms.Label
    Friend WithEvents BoxIRRF2 As System.Windows.Forms.CheckBox
    Friend WithEvents BoxISS As System.Windows.Forms.CheckBox
    Friend WithEvents btnImpos As System.Windows.Forms.Button
    Friend WithEvents lbTitul2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar

    Private sBnAlter As String = "nao"
    Private sNNota As String
    Private sLNORMAL As String = ""
    Private sQVemPri As String = ""
    Private iDelta As Integer = 0
    Private sTboxCMF As String
    Private sElegeu As String = ""
    Private iCnEsq As Integer
    Private iLFlutua As Integer
    Private iFecham As Integer
    Private iParar As Integer = 0
    Private iIniFUT As Integer
    Private iFimFUT As Integer
    Private sProcura As String = ""
    Private sVrContr As String = ""
    Private sBtnFilt As String = "nao"
    Private sDeuErro As String = "nao"
    Private iCntLido As Integer
    Private iCnNoFoP As Integer
    Private sNNota_PR As String = ""
    Private sTemOpca As String = "sim"
    Private iKursor As Integer = 0
    Private iCntDGFu As Integer
    Private iCntLinh As Integer
    Private ixPos As Integer
    Public sTipoMer As String = "FUTURO"
    Public sCompVen As String = ""
    Public sItemAti As String = ""
    Public sPrazoTe As String = ""
    Public sQuantid As String = ""
    Public sPreco As String = ""
    Public sComumDT As String = ""
    Public sVlrOper As String = ""
    Public sDebCred As String = ""
    Public sTaxa As String = ""
    Private s_CV As String = ""
    Private s_Meria As String = ""
    Private s_Venc As String = ""
    Private s_Qtd As String = ""
    Private s_Preco As String = ""
    Private s_Day As String = ""
    Private s_Vlr As String = ""
    Private s_DC As String = ""
    Private s_Taxa As String = ""
    Private sERepeti As String = "nao"
    Private FileName As String
    Private sr As System.IO.StreamReader
    Private sEmCurso As String = "nao"
    Private iLSele As Integer
    Private iD_Flut As Integer
    Private iD_Fec As Integer
    Private iC_Fec As Integer
    Private sNoEsq As String = ""
    Private iD_Nota As Integer
    Private iC_Nota As Integer
    Private iD_Preg As Integer
    Private iC_Preg As Integer
    Private iC_Item As Integer
    Private iC_CV As Integer
    Private iC_Venc As Integer
    Private iC_Quan As Integer
    Private iC_Prec As Integer
    Private iC_Dayt As Integer
    Private iC_VOpe As Integer
    Private iC_DC As Integer
    Private iC_Taxa As Integer
    Private sProc(18) As String
    Private sWord(18) As String
    Private sPriNota As String
    Private iPula As Integer
    Private iDFec(7) As Integer
    Private iCFec(7) As Integer
End Class
