Partial Class F1Principal
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LbSeleci As System.Windows.Forms.Label
    Friend WithEvents pd2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents pd3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PanelPrimeiro As System.Windows.Forms.Panel
    Friend WithEvents LabelPri As System.Windows.Forms.Label
    Friend WithEvents LbFalta As System.Windows.Forms.Label
    Friend WithEvents SobreComoPreencherDarfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LbVersao As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDialog_Carteira As System.Windows.Forms.PrintDialog
    Friend WithEvents ApagarNotaDeCorretagemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolApagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SubstituirOArquivoDeDadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FazerBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents DGVPrinc As System.Windows.Forms.DataGridView
    Friend WithEvents AnalisarCadaItemAtivoSeparadamenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolAnalisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbVermelho As System.Windows.Forms.Label
    Friend WithEvents TermosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolImpostoRenda As System.Windows.Forms.ToolStripButton
    Friend WithEvents LEIAMEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog_Resultados As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDialog_FII As System.Windows.Forms.PrintDialog
    Friend WithEvents btnImpri As System.Windows.Forms.Button
    Friend WithEvents btnSaPDF As System.Windows.Forms.Button
    Friend WithEvents ToolPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents SalvarRelatóriosEmArquivoPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesempenhoDosNegociosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RendimentoDeAluguelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DividendosEJurosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PesquisarNosExtratosDasCorretorasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lb_Ex_Aberto As System.Windows.Forms.Label
    Friend WithEvents pd1_pdf As System.Drawing.Printing.PrintDocument
    Friend WithEvents pd2_pdf As System.Drawing.Printing.PrintDocument
    Friend WithEvents pd3_pdf As System.Drawing.Printing.PrintDocument
    Friend WithEvents LbAbraUm As System.Windows.Forms.Label
    Friend WithEvents DividendosEJurosRecebidos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RendimentoDeAluguel As System.Windows.Forms.ToolStripMenuItem

End Class
