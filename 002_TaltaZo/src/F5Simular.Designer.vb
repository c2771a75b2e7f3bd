<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F5Simular
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F5Simular))
        Me.btn1 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn10 = New System.Windows.Forms.Button
        Me.btn11 = New System.Windows.Forms.Button
        Me.btn12 = New System.Windows.Forms.Button
        Me.LbTitulo = New System.Windows.Forms.Label
        Me.LbTipoM = New System.Windows.Forms.Label
        Me.LbOper = New System.Windows.Forms.Label
        Me.LbComuns = New System.Windows.Forms.Label
        Me.LbDayTr = New System.Windows.Forms.Label
        Me.LbVista = New System.Windows.Forms.Label
        Me.LbOpcao = New System.Windows.Forms.Label
        Me.LbFutur1 = New System.Windows.Forms.Label
        Me.LbTermo = New System.Windows.Forms.Label
        Me.LbResultado = New System.Windows.Forms.Label
        Me.LbResulAte = New System.Windows.Forms.Label
        Me.LbBase = New System.Windows.Forms.Label
        Me.LbPrejuizo = New System.Windows.Forms.Label
        Me.LbAliquota = New System.Windows.Forms.Label
        Me.LbImpDevido = New System.Windows.Forms.Label
        Me.LbConsolida = New System.Windows.Forms.Label
        Me.LbTotal = New System.Windows.Forms.Label
        Me.LbIRRFMes = New System.Windows.Forms.Label
        Me.LbIRRFAnterior = New System.Windows.Forms.Label
        Me.LbCompensar = New System.Windows.Forms.Label
        Me.LbIRRFMes2 = New System.Windows.Forms.Label
        Me.LbIRRFAnterior2 = New System.Windows.Forms.Label
        Me.LbCompensar2 = New System.Windows.Forms.Label
        Me.LbAPagar = New System.Windows.Forms.Label
        Me.LbPago = New System.Windows.Forms.Label
        Me.TBVisC = New System.Windows.Forms.TextBox
        Me.TBVisD = New System.Windows.Forms.TextBox
        Me.TBOpcD = New System.Windows.Forms.TextBox
        Me.TBOpcC = New System.Windows.Forms.TextBox
        Me.TBFutD1 = New System.Windows.Forms.TextBox
        Me.TBFutC1 = New System.Windows.Forms.TextBox
        Me.TBTerD = New System.Windows.Forms.TextBox
        Me.TBTerC = New System.Windows.Forms.TextBox
        Me.TBAliqD = New System.Windows.Forms.TextBox
        Me.TBAliqC = New System.Windows.Forms.TextBox
        Me.TBPCompD = New System.Windows.Forms.TextBox
        Me.TBPCompC = New System.Windows.Forms.TextBox
        Me.TBBCalD = New System.Windows.Forms.TextBox
        Me.TBBCalC = New System.Windows.Forms.TextBox
        Me.TBRNegAntD = New System.Windows.Forms.TextBox
        Me.TBRNegAntC = New System.Windows.Forms.TextBox
        Me.TBIRRFDTComp = New System.Windows.Forms.TextBox
        Me.TBIRRFDTAnt = New System.Windows.Forms.TextBox
        Me.TBIRRFDTMes = New System.Windows.Forms.TextBox
        Me.TBTIDev = New System.Windows.Forms.TextBox
        Me.TBImpPagar = New System.Windows.Forms.TextBox
        Me.TBIRRFLeiComp = New System.Windows.Forms.TextBox
        Me.TBIRRFLeiAnt = New System.Windows.Forms.TextBox
        Me.TBIRRFLeiMes = New System.Windows.Forms.TextBox
        Me.TBIDevD = New System.Windows.Forms.TextBox
        Me.TBIDevC = New System.Windows.Forms.TextBox
        Me.TBImpPago = New System.Windows.Forms.TextBox
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.LbImprimir = New System.Windows.Forms.Label
        Me.pd1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.TBRLiqMC = New System.Windows.Forms.TextBox
        Me.TBRLiqMD = New System.Windows.Forms.TextBox
        Me.btnPDF = New System.Windows.Forms.Button
        Me.LbCompNoFII = New System.Windows.Forms.Label
        Me.TBCompNoFII = New System.Windows.Forms.TextBox
        Me.pd1_pdf = New System.Drawing.Printing.PrintDocument
        Me.TBFutC2 = New System.Windows.Forms.TextBox
        Me.TBFutCOu = New System.Windows.Forms.TextBox
        Me.TBFutD2 = New System.Windows.Forms.TextBox
        Me.TBFutDOu = New System.Windows.Forms.TextBox
        Me.LbFutur2 = New System.Windows.Forms.Label
        Me.LbFuturOu = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(12, 3)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(34, 18)
        Me.btn1.TabIndex = 0
        Me.btn1.Text = "JAN"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(46, 3)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(34, 18)
        Me.btn2.TabIndex = 1
        Me.btn2.Text = "FEV"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(80, 3)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(34, 18)
        Me.btn3.TabIndex = 2
        Me.btn3.Text = "MAR"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(114, 3)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(34, 18)
        Me.btn4.TabIndex = 3
        Me.btn4.Text = "ABR"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(148, 3)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(34, 18)
        Me.btn5.TabIndex = 4
        Me.btn5.Text = "MAI"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(182, 3)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(34, 18)
        Me.btn6.TabIndex = 5
        Me.btn6.Text = "JUN"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(216, 3)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(34, 18)
        Me.btn7.TabIndex = 6
        Me.btn7.Text = "JUL"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(250, 3)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(34, 18)
        Me.btn8.TabIndex = 7
        Me.btn8.Text = "AGO"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(284, 3)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(34, 18)
        Me.btn9.TabIndex = 8
        Me.btn9.Text = "SET"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn10
        '
        Me.btn10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn10.Location = New System.Drawing.Point(318, 3)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(34, 18)
        Me.btn10.TabIndex = 9
        Me.btn10.Text = "OUT"
        Me.btn10.UseVisualStyleBackColor = True
        '
        'btn11
        '
        Me.btn11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn11.Location = New System.Drawing.Point(352, 3)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(34, 18)
        Me.btn11.TabIndex = 10
        Me.btn11.Text = "NOV"
        Me.btn11.UseVisualStyleBackColor = True
        '
        'btn12
        '
        Me.btn12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn12.Location = New System.Drawing.Point(386, 3)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(34, 18)
        Me.btn12.TabIndex = 11
        Me.btn12.Text = "DEZ"
        Me.btn12.UseVisualStyleBackColor = True
        '
        'LbTitulo
        '
        Me.LbTitulo.AutoSize = True
        Me.LbTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTitulo.Location = New System.Drawing.Point(70, 34)
        Me.LbTitulo.Name = "LbTitulo"
        Me.LbTitulo.Size = New System.Drawing.Size(263, 13)
        Me.LbTitulo.TabIndex = 12
        Me.LbTitulo.Text = "GANHOS LÍQUIDOS OU PERDAS - JANEIRO"
        '
        'LbTipoM
        '
        Me.LbTipoM.AutoSize = True
        Me.LbTipoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTipoM.Location = New System.Drawing.Point(9, 68)
        Me.LbTipoM.Name = "LbTipoM"
        Me.LbTipoM.Size = New System.Drawing.Size(138, 13)
        Me.LbTipoM.TabIndex = 13
        Me.LbTipoM.Text = "Tipo de Mercado/Ativo"
        '
        'LbOper
        '
        Me.LbOper.AutoSize = True
        Me.LbOper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOper.Location = New System.Drawing.Point(278, 55)
        Me.LbOper.Name = "LbOper"
        Me.LbOper.Size = New System.Drawing.Size(68, 13)
        Me.LbOper.TabIndex = 14
        Me.LbOper.Text = "Operações"
        '
        'LbComuns
        '
        Me.LbComuns.AutoSize = True
        Me.LbComuns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbComuns.Location = New System.Drawing.Point(234, 68)
        Me.LbComuns.Name = "LbComuns"
        Me.LbComuns.Size = New System.Drawing.Size(51, 13)
        Me.LbComuns.TabIndex = 15
        Me.LbComuns.Text = "Comuns"
        '
        'LbDayTr
        '
        Me.LbDayTr.AutoSize = True
        Me.LbDayTr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDayTr.Location = New System.Drawing.Point(338, 68)
        Me.LbDayTr.Name = "LbDayTr"
        Me.LbDayTr.Size = New System.Drawing.Size(66, 13)
        Me.LbDayTr.TabIndex = 16
        Me.LbDayTr.Text = "Day-Trade"
        '
        'LbVista
        '
        Me.LbVista.AutoSize = True
        Me.LbVista.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVista.Location = New System.Drawing.Point(9, 86)
        Me.LbVista.Name = "LbVista"
        Me.LbVista.Size = New System.Drawing.Size(122, 13)
        Me.LbVista.TabIndex = 17
        Me.LbVista.Text = "Mercado à Vista - ações"
        '
        'LbOpcao
        '
        Me.LbOpcao.AutoSize = True
        Me.LbOpcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOpcao.Location = New System.Drawing.Point(9, 106)
        Me.LbOpcao.Name = "LbOpcao"
        Me.LbOpcao.Size = New System.Drawing.Size(127, 13)
        Me.LbOpcao.TabIndex = 18
        Me.LbOpcao.Text = "Mercado Opções - ações"
        '
        'LbFutur1
        '
        Me.LbFutur1.AutoSize = True
        Me.LbFutur1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFutur1.Location = New System.Drawing.Point(9, 126)
        Me.LbFutur1.Name = "LbFutur1"
        Me.LbFutur1.Size = New System.Drawing.Size(97, 13)
        Me.LbFutur1.TabIndex = 19
        Me.LbFutur1.Text = "Mercado Futuro - 1"
        '
        'LbTermo
        '
        Me.LbTermo.AutoSize = True
        Me.LbTermo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTermo.Location = New System.Drawing.Point(9, 186)
        Me.LbTermo.Name = "LbTermo"
        Me.LbTermo.Size = New System.Drawing.Size(129, 13)
        Me.LbTermo.TabIndex = 20
        Me.LbTermo.Text = "Mercado a Termo - ações"
        '
        'LbResultado
        '
        Me.LbResultado.AutoSize = True
        Me.LbResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbResultado.Location = New System.Drawing.Point(9, 221)
        Me.LbResultado.Name = "LbResultado"
        Me.LbResultado.Size = New System.Drawing.Size(189, 13)
        Me.LbResultado.TabIndex = 21
        Me.LbResultado.Text = "RESULTADO LÍQUIDO DO MÊS"
        '
        'LbResulAte
        '
        Me.LbResulAte.AutoSize = True
        Me.LbResulAte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbResulAte.Location = New System.Drawing.Point(9, 240)
        Me.LbResulAte.Name = "LbResulAte"
        Me.LbResulAte.Size = New System.Drawing.Size(186, 13)
        Me.LbResulAte.TabIndex = 22
        Me.LbResulAte.Text = "Resultado negativo até o mês anterior"
        '
        'LbBase
        '
        Me.LbBase.AutoSize = True
        Me.LbBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbBase.Location = New System.Drawing.Point(9, 260)
        Me.LbBase.Name = "LbBase"
        Me.LbBase.Size = New System.Drawing.Size(176, 13)
        Me.LbBase.TabIndex = 23
        Me.LbBase.Text = "BASE DE CÁLCULO DO IMPOSTO"
        '
        'LbPrejuizo
        '
        Me.LbPrejuizo.AutoSize = True
        Me.LbPrejuizo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPrejuizo.Location = New System.Drawing.Point(9, 280)
        Me.LbPrejuizo.Name = "LbPrejuizo"
        Me.LbPrejuizo.Size = New System.Drawing.Size(110, 13)
        Me.LbPrejuizo.TabIndex = 24
        Me.LbPrejuizo.Text = "Prejuízo a compensar"
        '
        'LbAliquota
        '
        Me.LbAliquota.AutoSize = True
        Me.LbAliquota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAliquota.Location = New System.Drawing.Point(9, 300)
        Me.LbAliquota.Name = "LbAliquota"
        Me.LbAliquota.Size = New System.Drawing.Size(101, 13)
        Me.LbAliquota.TabIndex = 25
        Me.LbAliquota.Text = "Alíquota do imposto"
        '
        'LbImpDevido
        '
        Me.LbImpDevido.AutoSize = True
        Me.LbImpDevido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbImpDevido.Location = New System.Drawing.Point(10, 320)
        Me.LbImpDevido.Name = "LbImpDevido"
        Me.LbImpDevido.Size = New System.Drawing.Size(100, 13)
        Me.LbImpDevido.TabIndex = 26
        Me.LbImpDevido.Text = "IMPOSTO DEVIDO"
        '
        'LbConsolida
        '
        Me.LbConsolida.AutoSize = True
        Me.LbConsolida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConsolida.Location = New System.Drawing.Point(9, 346)
        Me.LbConsolida.Name = "LbConsolida"
        Me.LbConsolida.Size = New System.Drawing.Size(155, 13)
        Me.LbConsolida.TabIndex = 27
        Me.LbConsolida.Text = "CONSOLIDAÇÃO DO MÊS"
        '
        'LbTotal
        '
        Me.LbTotal.AutoSize = True
        Me.LbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTotal.Location = New System.Drawing.Point(9, 365)
        Me.LbTotal.Name = "LbTotal"
        Me.LbTotal.Size = New System.Drawing.Size(303, 13)
        Me.LbTotal.TabIndex = 28
        Me.LbTotal.Text = "Total do imposto devido  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .   .  .  .  ."
        '
        'LbIRRFMes
        '
        Me.LbIRRFMes.AutoSize = True
        Me.LbIRRFMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIRRFMes.Location = New System.Drawing.Point(9, 385)
        Me.LbIRRFMes.Name = "LbIRRFMes"
        Me.LbIRRFMes.Size = New System.Drawing.Size(303, 13)
        Me.LbIRRFMes.TabIndex = 29
        Me.LbIRRFMes.Text = "IR fonte de Day-Trade no mês  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  ."
        '
        'LbIRRFAnterior
        '
        Me.LbIRRFAnterior.AutoSize = True
        Me.LbIRRFAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIRRFAnterior.Location = New System.Drawing.Point(9, 405)
        Me.LbIRRFAnterior.Name = "LbIRRFAnterior"
        Me.LbIRRFAnterior.Size = New System.Drawing.Size(305, 13)
        Me.LbIRRFAnterior.TabIndex = 30
        Me.LbIRRFAnterior.Text = "IR fonte de Day-Trade nos meses anteriores  .  .  .  .  .  .  .  .  .  ."
        '
        'LbCompensar
        '
        Me.LbCompensar.AutoSize = True
        Me.LbCompensar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompensar.Location = New System.Drawing.Point(9, 425)
        Me.LbCompensar.Name = "LbCompensar"
        Me.LbCompensar.Size = New System.Drawing.Size(303, 13)
        Me.LbCompensar.TabIndex = 31
        Me.LbCompensar.Text = "IR fonte de Day-Trade a compensar  .  .  .  .  .  .  .  .  .  .  .  .  .  ."
        '
        'LbIRRFMes2
        '
        Me.LbIRRFMes2.AutoSize = True
        Me.LbIRRFMes2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIRRFMes2.Location = New System.Drawing.Point(9, 445)
        Me.LbIRRFMes2.Name = "LbIRRFMes2"
        Me.LbIRRFMes2.Size = New System.Drawing.Size(303, 13)
        Me.LbIRRFMes2.TabIndex = 32
        Me.LbIRRFMes2.Text = "IR fonte (Lei nº 11.033/2004) no mês   .  .  .  .  .  .  .  .  .  .  .  .  ."
        '
        'LbIRRFAnterior2
        '
        Me.LbIRRFAnterior2.AutoSize = True
        Me.LbIRRFAnterior2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIRRFAnterior2.Location = New System.Drawing.Point(9, 465)
        Me.LbIRRFAnterior2.Name = "LbIRRFAnterior2"
        Me.LbIRRFAnterior2.Size = New System.Drawing.Size(305, 13)
        Me.LbIRRFAnterior2.TabIndex = 33
        Me.LbIRRFAnterior2.Text = "IR fonte (Lei nº 11.033/2004) nos meses anteriores  .  .  .  .  .  . "
        '
        'LbCompensar2
        '
        Me.LbCompensar2.AutoSize = True
        Me.LbCompensar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompensar2.Location = New System.Drawing.Point(9, 505)
        Me.LbCompensar2.Name = "LbCompensar2"
        Me.LbCompensar2.Size = New System.Drawing.Size(303, 13)
        Me.LbCompensar2.TabIndex = 34
        Me.LbCompensar2.Text = "IR fonte (Lei nº 11.033/2004) a compensar    .  .  .  .  .  .  .  .  .  "
        '
        'LbAPagar
        '
        Me.LbAPagar.AutoSize = True
        Me.LbAPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAPagar.Location = New System.Drawing.Point(9, 525)
        Me.LbAPagar.Name = "LbAPagar"
        Me.LbAPagar.Size = New System.Drawing.Size(305, 13)
        Me.LbAPagar.TabIndex = 35
        Me.LbAPagar.Text = "Imposto a pagar    .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  ."
        '
        'LbPago
        '
        Me.LbPago.AutoSize = True
        Me.LbPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPago.Location = New System.Drawing.Point(9, 545)
        Me.LbPago.Name = "LbPago"
        Me.LbPago.Size = New System.Drawing.Size(305, 13)
        Me.LbPago.TabIndex = 36
        Me.LbPago.Text = "Imposto pago  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  .  ."
        '
        'TBVisC
        '
        Me.TBVisC.Enabled = False
        Me.TBVisC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVisC.Location = New System.Drawing.Point(206, 83)
        Me.TBVisC.Name = "TBVisC"
        Me.TBVisC.Size = New System.Drawing.Size(100, 20)
        Me.TBVisC.TabIndex = 12
        Me.TBVisC.Text = "0,00"
        Me.TBVisC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBVisD
        '
        Me.TBVisD.Enabled = False
        Me.TBVisD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBVisD.Location = New System.Drawing.Point(320, 83)
        Me.TBVisD.Name = "TBVisD"
        Me.TBVisD.Size = New System.Drawing.Size(100, 20)
        Me.TBVisD.TabIndex = 13
        Me.TBVisD.Text = "0,00"
        Me.TBVisD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBOpcD
        '
        Me.TBOpcD.Enabled = False
        Me.TBOpcD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBOpcD.Location = New System.Drawing.Point(320, 103)
        Me.TBOpcD.Name = "TBOpcD"
        Me.TBOpcD.Size = New System.Drawing.Size(100, 20)
        Me.TBOpcD.TabIndex = 15
        Me.TBOpcD.Text = "0,00"
        Me.TBOpcD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBOpcC
        '
        Me.TBOpcC.Enabled = False
        Me.TBOpcC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBOpcC.Location = New System.Drawing.Point(206, 103)
        Me.TBOpcC.Name = "TBOpcC"
        Me.TBOpcC.Size = New System.Drawing.Size(100, 20)
        Me.TBOpcC.TabIndex = 14
        Me.TBOpcC.Text = "0,00"
        Me.TBOpcC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBFutD1
        '
        Me.TBFutD1.Enabled = False
        Me.TBFutD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFutD1.Location = New System.Drawing.Point(320, 123)
        Me.TBFutD1.Name = "TBFutD1"
        Me.TBFutD1.Size = New System.Drawing.Size(100, 20)
        Me.TBFutD1.TabIndex = 17
        Me.TBFutD1.Text = "0,00"
        Me.TBFutD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBFutC1
        '
        Me.TBFutC1.Enabled = False
        Me.TBFutC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFutC1.Location = New System.Drawing.Point(206, 123)
        Me.TBFutC1.Name = "TBFutC1"
        Me.TBFutC1.Size = New System.Drawing.Size(100, 20)
        Me.TBFutC1.TabIndex = 16
        Me.TBFutC1.Text = "0,00"
        Me.TBFutC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTerD
        '
        Me.TBTerD.Enabled = False
        Me.TBTerD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTerD.Location = New System.Drawing.Point(320, 183)
        Me.TBTerD.Name = "TBTerD"
        Me.TBTerD.Size = New System.Drawing.Size(100, 20)
        Me.TBTerD.TabIndex = 19
        Me.TBTerD.Text = "0,00"
        Me.TBTerD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTerC
        '
        Me.TBTerC.Enabled = False
        Me.TBTerC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTerC.Location = New System.Drawing.Point(206, 183)
        Me.TBTerC.Name = "TBTerC"
        Me.TBTerC.Size = New System.Drawing.Size(100, 20)
        Me.TBTerC.TabIndex = 18
        Me.TBTerC.Text = "0,00"
        Me.TBTerC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBAliqD
        '
        Me.TBAliqD.Enabled = False
        Me.TBAliqD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAliqD.Location = New System.Drawing.Point(320, 297)
        Me.TBAliqD.Name = "TBAliqD"
        Me.TBAliqD.Size = New System.Drawing.Size(100, 20)
        Me.TBAliqD.TabIndex = 27
        Me.TBAliqD.Text = "20%"
        Me.TBAliqD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBAliqC
        '
        Me.TBAliqC.Enabled = False
        Me.TBAliqC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBAliqC.Location = New System.Drawing.Point(206, 297)
        Me.TBAliqC.Name = "TBAliqC"
        Me.TBAliqC.Size = New System.Drawing.Size(100, 20)
        Me.TBAliqC.TabIndex = 26
        Me.TBAliqC.Text = "15 %"
        Me.TBAliqC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TBPCompD
        '
        Me.TBPCompD.Enabled = False
        Me.TBPCompD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBPCompD.Location = New System.Drawing.Point(320, 277)
        Me.TBPCompD.Name = "TBPCompD"
        Me.TBPCompD.Size = New System.Drawing.Size(100, 20)
        Me.TBPCompD.TabIndex = 25
        Me.TBPCompD.Text = "0,00"
        Me.TBPCompD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBPCompC
        '
        Me.TBPCompC.Enabled = False
        Me.TBPCompC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBPCompC.Location = New System.Drawing.Point(206, 277)
        Me.TBPCompC.Name = "TBPCompC"
        Me.TBPCompC.Size = New System.Drawing.Size(100, 20)
        Me.TBPCompC.TabIndex = 24
        Me.TBPCompC.Text = "0,00"
        Me.TBPCompC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBBCalD
        '
        Me.TBBCalD.Enabled = False
        Me.TBBCalD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBBCalD.Location = New System.Drawing.Point(320, 257)
        Me.TBBCalD.Name = "TBBCalD"
        Me.TBBCalD.Size = New System.Drawing.Size(100, 20)
        Me.TBBCalD.TabIndex = 23
        Me.TBBCalD.Text = "0,00"
        Me.TBBCalD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBBCalC
        '
        Me.TBBCalC.Enabled = False
        Me.TBBCalC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBBCalC.Location = New System.Drawing.Point(206, 257)
        Me.TBBCalC.Name = "TBBCalC"
        Me.TBBCalC.Size = New System.Drawing.Size(100, 20)
        Me.TBBCalC.TabIndex = 22
        Me.TBBCalC.Text = "0,00"
        Me.TBBCalC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBRNegAntD
        '
        Me.TBRNegAntD.Enabled = False
        Me.TBRNegAntD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRNegAntD.Location = New System.Drawing.Point(320, 237)
        Me.TBRNegAntD.Name = "TBRNegAntD"
        Me.TBRNegAntD.Size = New System.Drawing.Size(100, 20)
        Me.TBRNegAntD.TabIndex = 21
        Me.TBRNegAntD.Text = "0,00"
        Me.TBRNegAntD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBRNegAntC
        '
        Me.TBRNegAntC.Enabled = False
        Me.TBRNegAntC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRNegAntC.Location = New System.Drawing.Point(206, 237)
        Me.TBRNegAntC.Name = "TBRNegAntC"
        Me.TBRNegAntC.Size = New System.Drawing.Size(100, 20)
        Me.TBRNegAntC.TabIndex = 20
        Me.TBRNegAntC.Text = "0,00"
        Me.TBRNegAntC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFDTComp
        '
        Me.TBIRRFDTComp.Enabled = False
        Me.TBIRRFDTComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIRRFDTComp.Location = New System.Drawing.Point(320, 422)
        Me.TBIRRFDTComp.Name = "TBIRRFDTComp"
        Me.TBIRRFDTComp.Size = New System.Drawing.Size(100, 20)
        Me.TBIRRFDTComp.TabIndex = 33
        Me.TBIRRFDTComp.Text = "0,00"
        Me.TBIRRFDTComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFDTAnt
        '
        Me.TBIRRFDTAnt.Enabled = False
        Me.TBIRRFDTAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIRRFDTAnt.Location = New System.Drawing.Point(320, 402)
        Me.TBIRRFDTAnt.Name = "TBIRRFDTAnt"
        Me.TBIRRFDTAnt.Size = New System.Drawing.Size(100, 20)
        Me.TBIRRFDTAnt.TabIndex = 32
        Me.TBIRRFDTAnt.Text = "0,00"
        Me.TBIRRFDTAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFDTMes
        '
        Me.TBIRRFDTMes.Enabled = False
        Me.TBIRRFDTMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIRRFDTMes.Location = New System.Drawing.Point(320, 382)
        Me.TBIRRFDTMes.Name = "TBIRRFDTMes"
        Me.TBIRRFDTMes.Size = New System.Drawing.Size(100, 20)
        Me.TBIRRFDTMes.TabIndex = 31
        Me.TBIRRFDTMes.Text = "0,00"
        Me.TBIRRFDTMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBTIDev
        '
        Me.TBTIDev.Enabled = False
        Me.TBTIDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBTIDev.Location = New System.Drawing.Point(320, 362)
        Me.TBTIDev.Name = "TBTIDev"
        Me.TBTIDev.Size = New System.Drawing.Size(100, 20)
        Me.TBTIDev.TabIndex = 30
        Me.TBTIDev.Text = "0,00"
        Me.TBTIDev.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBImpPagar
        '
        Me.TBImpPagar.Enabled = False
        Me.TBImpPagar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBImpPagar.Location = New System.Drawing.Point(320, 522)
        Me.TBImpPagar.Name = "TBImpPagar"
        Me.TBImpPagar.Size = New System.Drawing.Size(100, 20)
        Me.TBImpPagar.TabIndex = 37
        Me.TBImpPagar.Text = "0,00"
        Me.TBImpPagar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFLeiComp
        '
        Me.TBIRRFLeiComp.Enabled = False
        Me.TBIRRFLeiComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIRRFLeiComp.Location = New System.Drawing.Point(320, 502)
        Me.TBIRRFLeiComp.Name = "TBIRRFLeiComp"
        Me.TBIRRFLeiComp.Size = New System.Drawing.Size(100, 20)
        Me.TBIRRFLeiComp.TabIndex = 36
        Me.TBIRRFLeiComp.Text = "0,00"
        Me.TBIRRFLeiComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFLeiAnt
        '
        Me.TBIRRFLeiAnt.Enabled = False
        Me.TBIRRFLeiAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIRRFLeiAnt.Location = New System.Drawing.Point(320, 462)
        Me.TBIRRFLeiAnt.Name = "TBIRRFLeiAnt"
        Me.TBIRRFLeiAnt.Size = New System.Drawing.Size(100, 20)
        Me.TBIRRFLeiAnt.TabIndex = 35
        Me.TBIRRFLeiAnt.Text = "0,00"
        Me.TBIRRFLeiAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIRRFLeiMes
        '
        Me.TBIRRFLeiMes.Enabled = False
        Me.TBIRRFLeiMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIRRFLeiMes.Location = New System.Drawing.Point(320, 442)
        Me.TBIRRFLeiMes.Name = "TBIRRFLeiMes"
        Me.TBIRRFLeiMes.Size = New System.Drawing.Size(100, 20)
        Me.TBIRRFLeiMes.TabIndex = 34
        Me.TBIRRFLeiMes.Text = "0,00"
        Me.TBIRRFLeiMes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIDevD
        '
        Me.TBIDevD.Enabled = False
        Me.TBIDevD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIDevD.Location = New System.Drawing.Point(320, 317)
        Me.TBIDevD.Name = "TBIDevD"
        Me.TBIDevD.Size = New System.Drawing.Size(100, 20)
        Me.TBIDevD.TabIndex = 29
        Me.TBIDevD.Text = "0,00"
        Me.TBIDevD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBIDevC
        '
        Me.TBIDevC.Enabled = False
        Me.TBIDevC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBIDevC.Location = New System.Drawing.Point(206, 317)
        Me.TBIDevC.Name = "TBIDevC"
        Me.TBIDevC.Size = New System.Drawing.Size(100, 20)
        Me.TBIDevC.TabIndex = 28
        Me.TBIDevC.Text = "0,00"
        Me.TBIDevC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBImpPago
        '
        Me.TBImpPago.Enabled = False
        Me.TBImpPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBImpPago.Location = New System.Drawing.Point(320, 542)
        Me.TBImpPago.Name = "TBImpPago"
        Me.TBImpPago.Size = New System.Drawing.Size(100, 20)
        Me.TBImpPago.TabIndex = 38
        Me.TBImpPago.Text = "0,00"
        Me.TBImpPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnImprimir
        '
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Image = My.Resources.Resources.printer7
        Me.btnImprimir.Location = New System.Drawing.Point(12, 27)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(38, 33)
        Me.btnImprimir.TabIndex = 39
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'LbImprimir
        '
        Me.LbImprimir.BackColor = System.Drawing.Color.GreenYellow
        Me.LbImprimir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbImprimir.Location = New System.Drawing.Point(70, 24)
        Me.LbImprimir.Name = "LbImprimir"
        Me.LbImprimir.Size = New System.Drawing.Size(290, 31)
        Me.LbImprimir.TabIndex = 40
        Me.LbImprimir.Text = "Imprimir os 12 meses em 2 páginas"
        Me.LbImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbImprimir.Visible = False
        '
        'pd1
        '
        Me.pd1.DocumentName = "Simula"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.pd1
        Me.PrintDialog1.UseEXDialog = True
        '
        'TBRLiqMC
        '
        Me.TBRLiqMC.Enabled = False
        Me.TBRLiqMC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRLiqMC.Location = New System.Drawing.Point(206, 217)
        Me.TBRLiqMC.Name = "TBRLiqMC"
        Me.TBRLiqMC.Size = New System.Drawing.Size(100, 20)
        Me.TBRLiqMC.TabIndex = 41
        Me.TBRLiqMC.Text = "0,00"
        Me.TBRLiqMC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBRLiqMD
        '
        Me.TBRLiqMD.Enabled = False
        Me.TBRLiqMD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRLiqMD.Location = New System.Drawing.Point(320, 217)
        Me.TBRLiqMD.Name = "TBRLiqMD"
        Me.TBRLiqMD.Size = New System.Drawing.Size(100, 20)
        Me.TBRLiqMD.TabIndex = 42
        Me.TBRLiqMD.Text = "0,00"
        Me.TBRLiqMD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPDF
        '
        Me.btnPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPDF.Image = My.Resources.Resources.PDF10
        Me.btnPDF.Location = New System.Drawing.Point(382, 27)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(38, 33)
        Me.btnPDF.TabIndex = 233
        Me.btnPDF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPDF.UseVisualStyleBackColor = True
        '
        'LbCompNoFII
        '
        Me.LbCompNoFII.AutoSize = True
        Me.LbCompNoFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCompNoFII.Location = New System.Drawing.Point(9, 485)
        Me.LbCompNoFII.Name = "LbCompNoFII"
        Me.LbCompNoFII.Size = New System.Drawing.Size(300, 13)
        Me.LbCompNoFII.TabIndex = 234
        Me.LbCompNoFII.Text = "IR fonte (Lei nº 11.033/2004) compensado no FII    .  .  .  .  .  ."
        '
        'TBCompNoFII
        '
        Me.TBCompNoFII.Enabled = False
        Me.TBCompNoFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBCompNoFII.Location = New System.Drawing.Point(320, 482)
        Me.TBCompNoFII.Name = "TBCompNoFII"
        Me.TBCompNoFII.Size = New System.Drawing.Size(100, 20)
        Me.TBCompNoFII.TabIndex = 235
        Me.TBCompNoFII.Text = "0,00"
        Me.TBCompNoFII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pd1_pdf
        '
        Me.pd1_pdf.DocumentName = "Simula_pdf"
        '
        'TBFutC2
        '
        Me.TBFutC2.Enabled = False
        Me.TBFutC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFutC2.Location = New System.Drawing.Point(206, 143)
        Me.TBFutC2.Name = "TBFutC2"
        Me.TBFutC2.Size = New System.Drawing.Size(100, 20)
        Me.TBFutC2.TabIndex = 236
        Me.TBFutC2.Text = "0,00"
        Me.TBFutC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBFutCOu
        '
        Me.TBFutCOu.Enabled = False
        Me.TBFutCOu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFutCOu.Location = New System.Drawing.Point(206, 163)
        Me.TBFutCOu.Name = "TBFutCOu"
        Me.TBFutCOu.Size = New System.Drawing.Size(100, 20)
        Me.TBFutCOu.TabIndex = 237
        Me.TBFutCOu.Text = "0,00"
        Me.TBFutCOu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBFutD2
        '
        Me.TBFutD2.Enabled = False
        Me.TBFutD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFutD2.Location = New System.Drawing.Point(320, 143)
        Me.TBFutD2.Name = "TBFutD2"
        Me.TBFutD2.Size = New System.Drawing.Size(100, 20)
        Me.TBFutD2.TabIndex = 238
        Me.TBFutD2.Text = "0,00"
        Me.TBFutD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBFutDOu
        '
        Me.TBFutDOu.Enabled = False
        Me.TBFutDOu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFutDOu.Location = New System.Drawing.Point(320, 163)
        Me.TBFutDOu.Name = "TBFutDOu"
        Me.TBFutDOu.Size = New System.Drawing.Size(100, 20)
        Me.TBFutDOu.TabIndex = 239
        Me.TBFutDOu.Text = "0,00"
        Me.TBFutDOu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbFutur2
        '
        Me.LbFutur2.AutoSize = True
        Me.LbFutur2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFutur2.Location = New System.Drawing.Point(9, 146)
        Me.LbFutur2.Name = "LbFutur2"
        Me.LbFutur2.Size = New System.Drawing.Size(97, 13)
        Me.LbFutur2.TabIndex = 240
        Me.LbFutur2.Text = "Mercado Futuro - 2"
        '
        'LbFuturOu
        '
        Me.LbFuturOu.AutoSize = True
        Me.LbFuturOu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFuturOu.Location = New System.Drawing.Point(9, 166)
        Me.LbFuturOu.Name = "LbFuturOu"
        Me.LbFuturOu.Size = New System.Drawing.Size(122, 13)
        Me.LbFuturOu.TabIndex = 241
        Me.LbFuturOu.Text = "Mercado Futuro - Outros"
        '
        'F5Simular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(444, 568)
        Me.Controls.Add(Me.LbFuturOu)
        Me.Controls.Add(Me.LbFutur2)
        Me.Controls.Add(Me.TBFutDOu)
        Me.Controls.Add(Me.TBFutD2)
        Me.Controls.Add(Me.TBFutCOu)
        Me.Controls.Add(Me.TBFutC2)
        Me.Controls.Add(Me.TBCompNoFII)
        Me.Controls.Add(Me.LbCompNoFII)
        Me.Controls.Add(Me.btnPDF)
        Me.Controls.Add(Me.TBRLiqMD)
        Me.Controls.Add(Me.TBRLiqMC)
        Me.Controls.Add(Me.LbImprimir)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.TBImpPago)
        Me.Controls.Add(Me.TBIDevD)
        Me.Controls.Add(Me.TBIDevC)
        Me.Controls.Add(Me.TBImpPagar)
        Me.Controls.Add(Me.TBIRRFLeiComp)
        Me.Controls.Add(Me.TBIRRFLeiAnt)
        Me.Controls.Add(Me.TBIRRFLeiMes)
        Me.Controls.Add(Me.TBIRRFDTComp)
        Me.Controls.Add(Me.TBIRRFDTAnt)
        Me.Controls.Add(Me.TBIRRFDTMes)
        Me.Controls.Add(Me.TBTIDev)
        Me.Controls.Add(Me.TBAliqD)
        Me.Controls.Add(Me.TBAliqC)
        Me.Controls.Add(Me.TBPCompD)
        Me.Controls.Add(Me.TBPCompC)
        Me.Controls.Add(Me.TBBCalD)
        Me.Controls.Add(Me.TBBCalC)
        Me.Controls.Add(Me.TBRNegAntD)
        Me.Controls.Add(Me.TBRNegAntC)
        Me.Controls.Add(Me.TBTerD)
        Me.Controls.Add(Me.TBTerC)
        Me.Controls.Add(Me.TBFutD1)
        Me.Controls.Add(Me.TBFutC1)
        Me.Controls.Add(Me.TBOpcD)
        Me.Controls.Add(Me.TBOpcC)
        Me.Controls.Add(Me.TBVisD)
        Me.Controls.Add(Me.TBVisC)
        Me.Controls.Add(Me.LbPago)
        Me.Controls.Add(Me.LbAPagar)
        Me.Controls.Add(Me.LbCompensar2)
        Me.Controls.Add(Me.LbIRRFAnterior2)
        Me.Controls.Add(Me.LbIRRFMes2)
        Me.Controls.Add(Me.LbCompensar)
        Me.Controls.Add(Me.LbIRRFAnterior)
        Me.Controls.Add(Me.LbIRRFMes)
        Me.Controls.Add(Me.LbTotal)
        Me.Controls.Add(Me.LbConsolida)
        Me.Controls.Add(Me.LbImpDevido)
        Me.Controls.Add(Me.LbAliquota)
        Me.Controls.Add(Me.LbPrejuizo)
        Me.Controls.Add(Me.LbBase)
        Me.Controls.Add(Me.LbResulAte)
        Me.Controls.Add(Me.LbResultado)
        Me.Controls.Add(Me.LbTermo)
        Me.Controls.Add(Me.LbFutur1)
        Me.Controls.Add(Me.LbOpcao)
        Me.Controls.Add(Me.LbVista)
        Me.Controls.Add(Me.LbDayTr)
        Me.Controls.Add(Me.LbComuns)
        Me.Controls.Add(Me.LbOper)
        Me.Controls.Add(Me.LbTipoM)
        Me.Controls.Add(Me.LbTitulo)
        Me.Controls.Add(Me.btn12)
        Me.Controls.Add(Me.btn11)
        Me.Controls.Add(Me.btn10)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F5Simular"
        Me.Text = "Rendas Variáveis - Operações Comuns/Day-Trade"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn10 As System.Windows.Forms.Button
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents LbTitulo As System.Windows.Forms.Label
    Friend WithEvents LbTipoM As System.Windows.Forms.Label
    Friend WithEvents LbOper As System.Windows.Forms.Label
    Friend WithEvents LbComuns As System.Windows.Forms.Label
    Friend WithEvents LbDayTr As System.Windows.Forms.Label
    Friend WithEvents LbVista As System.Windows.Forms.Label
    Friend WithEvents LbOpcao As System.Windows.Forms.Label
    Friend WithEvents LbFutur1 As System.Windows.Forms.Label
    Friend WithEvents LbTermo As System.Windows.Forms.Label
    Friend WithEvents LbResultado As System.Windows.Forms.Label
    Friend WithEvents LbResulAte As System.Windows.Forms.Label
    Friend WithEvents LbBase As System.Windows.Forms.Label
    Friend WithEvents LbPrejuizo As System.Windows.Forms.Label
    Friend WithEvents LbAliquota As System.Windows.Forms.Label
    Friend WithEvents LbImpDevido As System.Windows.Forms.Label
    Friend WithEvents LbConsolida As System.Windows.Forms.Label
    Friend WithEvents LbTotal As System.Windows.Forms.Label
    Friend WithEvents LbIRRFMes As System.Windows.Forms.Label
    Friend WithEvents LbIRRFAnterior As System.Windows.Forms.Label
    Friend WithEvents LbCompensar As System.Windows.Forms.Label
    Friend WithEvents LbIRRFMes2 As System.Windows.Forms.Label
    Friend WithEvents LbIRRFAnterior2 As System.Windows.Forms.Label
    Friend WithEvents LbCompensar2 As System.Windows.Forms.Label
    Friend WithEvents LbAPagar As System.Windows.Forms.Label
    Friend WithEvents LbPago As System.Windows.Forms.Label
    Friend WithEvents TBVisC As System.Windows.Forms.TextBox
    Friend WithEvents TBVisD As System.Windows.Forms.TextBox
    Friend WithEvents TBOpcD As System.Windows.Forms.TextBox
    Friend WithEvents TBOpcC As System.Windows.Forms.TextBox
    Friend WithEvents TBFutD1 As System.Windows.Forms.TextBox
    Friend WithEvents TBFutC1 As System.Windows.Forms.TextBox
    Friend WithEvents TBTerD As System.Windows.Forms.TextBox
    Friend WithEvents TBTerC As System.Windows.Forms.TextBox
    Friend WithEvents TBAliqD As System.Windows.Forms.TextBox
    Friend WithEvents TBAliqC As System.Windows.Forms.TextBox
    Friend WithEvents TBPCompD As System.Windows.Forms.TextBox
    Friend WithEvents TBPCompC As System.Windows.Forms.TextBox
    Friend WithEvents TBBCalD As System.Windows.Forms.TextBox
    Friend WithEvents TBBCalC As System.Windows.Forms.TextBox
    Friend WithEvents TBRNegAntD As System.Windows.Forms.TextBox
    Friend WithEvents TBRNegAntC As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFDTComp As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFDTAnt As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFDTMes As System.Windows.Forms.TextBox
    Friend WithEvents TBTIDev As System.Windows.Forms.TextBox
    Friend WithEvents TBImpPagar As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFLeiComp As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFLeiAnt As System.Windows.Forms.TextBox
    Friend WithEvents TBIRRFLeiMes As System.Windows.Forms.TextBox
    Friend WithEvents TBIDevD As System.Windows.Forms.TextBox
    Friend WithEvents TBIDevC As System.Windows.Forms.TextBox
    Friend WithEvents TBImpPago As System.Windows.Forms.TextBox
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents LbImprimir As System.Windows.Forms.Label
    Friend WithEvents pd1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents TBRLiqMC As System.Windows.Forms.TextBox
    Friend WithEvents TBRLiqMD As System.Windows.Forms.TextBox
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents LbCompNoFII As System.Windows.Forms.Label
    Friend WithEvents TBCompNoFII As System.Windows.Forms.TextBox
    Friend WithEvents pd1_pdf As System.Drawing.Printing.PrintDocument
    Friend WithEvents TBFutC2 As System.Windows.Forms.TextBox
    Friend WithEvents TBFutCOu As System.Windows.Forms.TextBox
    Friend WithEvents TBFutD2 As System.Windows.Forms.TextBox
    Friend WithEvents TBFutDOu As System.Windows.Forms.TextBox
    Friend WithEvents LbFutur2 As System.Windows.Forms.Label
    Friend WithEvents LbFuturOu As System.Windows.Forms.Label
End Class
