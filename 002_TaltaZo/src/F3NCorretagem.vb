' Declares the designer-built form that holds the brokerage screen's controls and the private
' state its event code shares. The constructor builds the controls by calling InitializeComponent.
' Dispose releases the designer's component container and then the base form. Every control field
' is declared WithEvents, so handlers elsewhere in the class can attach to it with Handles
' clauses. The many fields below carry values between event handlers, because locals do not
' outlive a single call.
Imports BCcomplement.ComplementoBC
Imports System.Environment
Imports System.Net.Mail
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control is used, because the WithEvents fields stay
    ''' Nothing until the designer code assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' Components are released only on explicit disposal (disposing True), not from
            ' finalization. The Nothing check covers a form whose designer never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields detaches Handles-bound
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents CBox_CV As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents TB_OpAju As System.Windows.Forms.TextBox
    Friend WithEvents TB_Quant As System.Windows.Forms.TextBox
    Friend WithEvents CBLimparCampos As System.Windows.Forms.CheckBox
    Friend WithEvents btnAlt As System.Windows.Forms.Button
    Friend WithEvents LbDifer As System.Windows.Forms.Label
    Friend WithEvents TBoxNN As System.Windows.Forms.TextBox
    Friend WithEvents LbCustosNota As System.Windows.Forms.Label
    Friend WithEvents TBTotCustos As System.Windows.Forms.TextBox
    Friend WithEvents btnCustos As System.Windows.Forms.Button
    Friend WithEvents LbLucro As System.Windows.Forms.Label
    Friend WithEvents TBoxLP As System.Windows.Forms.TextBox
    Friend WithEvents btnLP As System.Windows.Forms.Button
    Friend WithEvents LbAoFina As System.Windows.Forms.Label
    Friend WithEvents LbExpli1 As System.Windows.Forms.Label
    Friend WithEvents LbTitulo As System.Windows.Forms.Label
    Friend WithEvents dgvC As System.Windows.Forms.DataGridView
    Friend WithEvents btnGrava As System.Windows.Forms.Button
    Friend WithEvents LbProcur As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnLocal As System.Windows.Forms.Button
    Friend WithEvents TBPalavra As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnVoltar As System.Windows.Forms.Button
    Friend WithEvents btnEsquema As System.Windows.Forms.Button
    Friend WithEvents LbProcu1 As System.Windows.Forms.Label
    Friend WithEvents LbCont As System.Windows.Forms.Label
    Friend WithEvents lbComoC1 As System.Windows.Forms.Label
    Friend WithEvents lbAcesse As System.Windows.Forms.Label
    Friend WithEvents btnFecha5 As System.Windows.Forms.Button
    Friend WithEvents btnProvi As System.Windows.Forms.Button
    Friend WithEvents lbCliAlt As System.Windows.Forms.Label
    Friend WithEvents LbTotalL As System.Windows.Forms.Label
    Friend WithEvents btnCBLC As System.Windows.Forms.Button
    Friend WithEvents LbEsq As System.Windows.Forms.Label
    Friend WithEvents LbExpli2 As System.Windows.Forms.Label
    Friend WithEvents lbTitul2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnDifer As System.Windows.Forms.Button

#Region "Variáveis"
    ''' <summary>
    ''' String fields with no initializer, such as this one, start as Nothing, unlike the fields set
    ''' to "" below. Code that calls string methods on them before assignment would fail.
    ''' </summary>
    Private sTemVisC As String
    Private iCaExcel As Integer
    Private sNNota As String
    Private sLNORMAL As String = ""
    Private sQVemPri As String = ""
    Private iDelta As Integer = 0
    Private sElegeu As String = ""
    Private iCnEsq As Integer
    Private iLFlutua As Integer
    Private iFecham As Integer
    Private iParar As Integer = 0
    Private iIniBOV As Integer
    Private iFimBOV As Integer
    Private sProcura As String = ""
    Private iPosTer As Integer
    Private dQtAtiv1 As Double
    Private dQtAtiv2 As Double
    Private sVrLiqOp As String = ""
    Private sCustNot As String = ""
    ''' <summary>
    ''' These flags hold the text "nao" or "sim" rather than a Boolean, so any comparison has to
    ''' match that exact lowercase spelling.
    ''' </summary>
    Private sBtnFilt As String = "nao"
    Private sDeuErro As String = "nao"
    Private sNNota_PR As String = ""
    Private sTemOpca As String = "sim"
    ''' <summary>
    ''' Dispose above releases only the component container, so this public stream's lifetime is
    ''' handled wherever it is opened.
    ''' </summary>
    Public fs As System.IO.FileStream
    Private mResetOnClear As Boolean = False
    Private _AutoComplete As Boolean = True
    Private iCntAClo As Integer
    Private iCntTDG2 As Integer
    Private iCntOpDG As Integer = 0
    Private sSufixo As String = ""
    Private iCntLido As Integer
    Private iCnNoFoP As Integer
    Private iKursor As Integer = 0
    Private sTermoPL As String = ""
    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private fields around it.
    ''' </summary>
    Dim sQMerc As String = ""
    Dim sQOpcao As String = ""
    Dim sExO As String = ""
    Private sNomeIte As String
    Private sQtTeTab As String
    Private dQtSaldo As Double
    Private sDtExOTa As String
    Private sDtVeTTa As String
    Private sDtPreTe As String
#End Region
#Region "Variáveis"
    ''' <summary>
    ''' A second region reusing the name "Variáveis" only groups lines in the editor and has no
    ''' effect on compilation.
    ''' </summary>
    Private ixPos As Int32
#End Region
    ''' <summary>
    ''' These Public fields start as "" rather than Nothing, so outside code can concatenate or
    ''' compare them before they are set.
    ''' </summary>
    Public sCompVen As String = ""
    Public sTipoMer As String = ""
    Public sPrazoTe As String = ""
    Public sItemAti As String = ""
    Public sComumDT As String = ""
    Public sQuantid As String = ""
    Public sVlrOper As String = ""
    Public sDebCred As String = ""
    Private s_CV As String = ""
    Private s_Tipo As String = ""
    Private s_Prazo As String = ""
    Private s_Item As String = ""
    Private s_Day As String = ""
    Private s_Qtd As String = ""
    Private s_Vlr As String = ""
    Private s_DC As String = ""
#Region "Carrega"
    Private FileName As String
    Private sr As IO.StreamReader
    Private sERepeti As String = "nao"
    Private iT As Integer = 0
    ''' <summary>
    ''' VB array bounds give the upper index, so sProc(10) and sWord(10) each have 11 slots, indexes
    ''' 0 through 10.
    ''' </summary>
    Private sProc(10) As String
    Private sWord(10) As String
    Private sNoEsq As String = ""
    Private iD_Nota As Integer
    Private iC_Nota As Integer = 1000
    Private iD_Preg As Integer
    Private iC_Preg As Integer = 1000
    Private iC_BOV As Integer = 1000
    Private sPriNota As String
    Private iPula As Integer
    ''' <summary>
    ''' iDFec(7) and iCFec(7) each have 8 elements, indexed 0 to 7.
    ''' </summary>
    Private iDFec(7) As Integer
    Private iCFec(7) As Integer
#End Region
    Private iLSele As Integer
    Private iD_Flut As Integer
    Private iD_Fec As Integer
    Private iC_Fec As Integer
    Private iEmolume As Integer = -1
    Private iIRRFCom As Integer = -1
    Private iIRRFDay As Integer = -1
    Private iIRRF2 As Integer = -1
    Private iFixaFec As Integer = -1
    ''' <summary>
    ''' sAchPala has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Dim sAchPala As String
End Class
