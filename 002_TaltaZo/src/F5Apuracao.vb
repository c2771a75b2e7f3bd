Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports BCcomplement.BC


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F5Apuracao
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Lb2 As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields are Public so code outside this form can read or set them directly. Nothing in
    ''' this class checks the values stored in them.
    ''' </summary>
    Public iCSintCl As Integer
    ''' <summary>
    ''' These totals are Double, so amounts such as 0.10 are held approximately. Round them before
    ''' comparing with zero or with another total, or a sum that should net to zero can differ by a
    ''' tiny fraction.
    ''' </summary>
    Public dCaVista As Double      'COMPRADO A VISTA ESPECULAÇÃO
    Public dVaVista As Double      'VENDIDO A VISTA ESPECULAÇÃO
    Public dCOpcao As Double       'COMPRADO EM OPÇÕES ESPECULAÇÃO
    Public dVOpcao As Double       'VENDIDO EM OPÇÕES ESPECULAÇÃO
    Public dCTermo As Double       'COMPRADO MERCADO A TERMO ESPECULAÇÃO 
    Public dCFuturo As Double      'COMPRADO FUTUROS ESPECULAÇÃO 
    Public dVFuturo As Double      'VENDIDO FUTUROS ESPECULAÇÃO
    Public dCdeFII As Double
    Public sAbort As String       'ABORTA EXECUÇÃO
    Public sQueFato As String
    Private iCntDGCa As Integer       'Conta itens COMPRADOS.
    ''' <summary>
    ''' The explicit zero is the same as the Integer default. It is reset only when the form is
    ''' constructed, not when a calculation is rerun.
    ''' </summary>
    Private iPriPFin As Integer = 0       'Sim posi FINAL COMPR JA TERMINOU DE ACERTAR
    Private iPosDGV3 As Integer
    Private sItemL As String
    Private iW As Integer
    Private sNNotaFu As String
    Private sBranco As String
    Private sJaColor As String
    ''' <summary>
    ''' Every new form starts with this flag set to "nao". Because this is an exact String
    ''' comparison, any other spelling or capitalisation does not equal it.
    ''' </summary>
    Private sEImpost As String = "nao"
    Private sDtUlRes As String
    Private sMesUlRe As String
    Private sDPregTe As String
    Private sProxNt As String
    ''' <summary>
    ''' The Co and DT pairs keep ordinary and day-trade amounts in separate fields. A value added to
    ''' the wrong one of the pair moves it into the other category without any error.
    ''' </summary>
    Private dVistaCo As Double
    Private dOpcaoCo As Double
    Private dTermoCo As Double
    Private dFuturCo As Double
    Private dSomarCo As Double
    Private dVistaDT As Double
    Private dOpcaoDT As Double

    Private dFuturDT As Double
    Private dSomarDT As Double
    Private dFII As Double
    Private sTitulo As String
    Private printFont As System.Drawing.Font

    ''' <summary>
    ''' Field initializers run once per form instance, not once per print job. A second printout
    ''' from the same form starts with whatever value the previous job left here, unless the code
    ''' that starts printing resets it.
    ''' </summary>
    Private iLinhasImpressas As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run before anything else in the constructor. Until it does, every
    ''' control field below is Nothing, and the Handles clauses on the WithEvents fields have
    ''' nothing attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even when disposing the component
        ' container throws; otherwise the window handle would stay open.
        Try
            ' components is only non-Nothing when the designer added a non-visual component to it.
            ' With disposing False this is the finalizer path, where other managed objects must
            ' not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
