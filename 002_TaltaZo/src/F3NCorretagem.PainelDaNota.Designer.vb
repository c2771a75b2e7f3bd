Partial Class F3NCorretagem
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbOperacoes As System.Windows.Forms.Label
    Friend WithEvents LbNuNota As System.Windows.Forms.Label
    Friend WithEvents LbDtPreg As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LbDC1 As System.Windows.Forms.Label
    Friend WithEvents CBoxDC2 As System.Windows.Forms.ComboBox
    Friend WithEvents TBoxVLiqNota As System.Windows.Forms.TextBox
    Friend WithEvents TextVLOp As System.Windows.Forms.TextBox
    Friend WithEvents LbVrDasOp As System.Windows.Forms.Label
    Friend WithEvents lbExplicativo1 As System.Windows.Forms.Label
    Friend WithEvents TBoxIRRFcom As System.Windows.Forms.TextBox
    Friend WithEvents LbExplica1 As System.Windows.Forms.Label
    Friend WithEvents btnApagarOper As System.Windows.Forms.Button
    Friend WithEvents TBoxIRRFday As System.Windows.Forms.TextBox
    Friend WithEvents labDC As System.Windows.Forms.Label
    Friend WithEvents labValorOp As System.Windows.Forms.Label
    Friend WithEvents labQuant As System.Windows.Forms.Label
    Friend WithEvents labItem As System.Windows.Forms.Label
    Friend WithEvents labMe As System.Windows.Forms.Label
    Friend WithEvents labDayT As System.Windows.Forms.Label
    Friend WithEvents labCV As System.Windows.Forms.Label
    Friend WithEvents LbVLiqOp As System.Windows.Forms.Label
    Friend WithEvents LbToDesp As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbEndereco As System.Windows.Forms.Label
    Friend WithEvents btnFiltrarDados As System.Windows.Forms.Button
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TBoxArquivo As System.Windows.Forms.TextBox
    Friend WithEvents btnProcurarArquivo As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TBoxBOVE As System.Windows.Forms.TextBox
    Friend WithEvents TBoxCBLC As System.Windows.Forms.TextBox
    Friend WithEvents LbToBovespa As System.Windows.Forms.Label
    Friend WithEvents LbToCBLC As System.Windows.Forms.Label
    Friend WithEvents TBoxISS As System.Windows.Forms.TextBox
    Friend WithEvents TBoxCorr As System.Windows.Forms.TextBox
    Friend WithEvents LbISS As System.Windows.Forms.Label
    Friend WithEvents LbCorretagem As System.Windows.Forms.Label
    Friend WithEvents LbOutros As System.Windows.Forms.Label
    Friend WithEvents LbIRRFCom As System.Windows.Forms.Label
    Friend WithEvents TBoxOutras As System.Windows.Forms.TextBox
    Friend WithEvents LbIRRFDayTr As System.Windows.Forms.Label
    Friend WithEvents LbLiquidoPara As System.Windows.Forms.Label
    Friend WithEvents TBoxNFo As System.Windows.Forms.TextBox
    Friend WithEvents LbFolhas As System.Windows.Forms.Label
    Friend WithEvents LbDCliq As System.Windows.Forms.Label
    Friend WithEvents LbDcorret As System.Windows.Forms.Label
    Friend WithEvents LbDsoma As System.Windows.Forms.Label
    Friend WithEvents LbDdespe As System.Windows.Forms.Label

End Class
