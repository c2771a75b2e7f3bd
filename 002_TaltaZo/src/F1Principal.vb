' Declares the main window of a Windows Forms application, built around a menu strip for data
' entry, file handling, tables, market events and help, plus labels, buttons, a panel and a
' file-open dialog. The designer attribute and the "Required by the Windows Form Designer"
' container mark the control members as designer-managed. The form also holds private state: a
' small string array, a byte array, a stream reader, a font and a line counter. The constructor
' runs InitializeComponent, and Dispose releases the component container before handing off to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles clauses respond to these controls' events.
    ''' Reassigning such a field moves those handlers to the new object. Friend makes each control
    ''' reachable from any code in the same assembly, not only from this form.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserirDadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PosiçãoInicialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabelasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AjudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostoDeRendaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovoExerc_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Abrir_ToolStripMenutem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrejuízoACompensarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InserirOutrasDespesasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotaBovespaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CarteiraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelacaoDeRealizacoesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventosDoMercadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubscriçãoDeAçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesdobramentosSplitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BonificaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrupamentoDeAçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PAGAMENTODoIRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FundosDeInvestimentoImobiliarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GravarLEMBRETEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fechar_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotaBMeFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DividendosEJurosPagosAoInvestidorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SuaContaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdequarDadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdequarOsNomesDosItensAtivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlterarADataDeExercícioDeOpçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These labels, buttons and the panel are declared the same way as the menu items, so they can
    ''' likewise be wired through Handles clauses.
    ''' </summary>
    Friend WithEvents LbEstaDi As System.Windows.Forms.Label
    Friend WithEvents LbRecome As System.Windows.Forms.Label
    Friend WithEvents BonusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnVeja As System.Windows.Forms.Button
    Friend WithEvents PanelROT As System.Windows.Forms.Panel
    Friend WithEvents btnSaiba As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFecROT As System.Windows.Forms.Button
    Friend WithEvents LbRoteiro As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared with Dim at class level, so it is Private. The empty-string initialiser means it is
    ''' never Nothing before its first assignment.
    ''' </summary>
    Dim sQualRad As String = ""

    ''' <summary>
    ''' A Visual Basic array bound of 10 gives 11 elements, indices 0 through 10, each starting as
    ''' Nothing.
    ''' </summary>
    Dim ArrP2(10) As String
    ''' <summary>
    ''' Public, so code outside the form can read or replace the array. It stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Public bytEncoded() As Byte
    Private FileName As String
    ''' <summary>
    ''' Holding the reader in a field keeps it open across method calls. Whoever opens it must also
    ''' close it, because the Dispose override below releases only the components container.
    ''' </summary>
    Private sr As System.IO.StreamReader
    Dim sEnviar As String
    Private printFont As Font
    ''' <summary>
    ''' An Integer field starts at 0 and keeps its value between calls until code resets it.
    ''' </summary>
    Private iLinhasImpressas As Integer

    ''' <summary>
    ''' Code added to this constructor that uses the controls belongs after the InitializeComponent
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects must
            ' not be touched. The Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the form's child controls, so
            ' it must run on every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
