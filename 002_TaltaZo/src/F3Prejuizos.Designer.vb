<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3Prejuizos
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3Prejuizos))
        Me.LbComuns = New System.Windows.Forms.Label
        Me.LbDayTrade = New System.Windows.Forms.Label
        Me.TBComum = New System.Windows.Forms.TextBox
        Me.TBDayTrade = New System.Windows.Forms.TextBox
        Me.LbAqueles = New System.Windows.Forms.Label
        Me.btnImportarPrej = New System.Windows.Forms.Button
        Me.LbEndereco = New System.Windows.Forms.Label
        Me.LbEAqui = New System.Windows.Forms.Label
        Me.LbArqSelect = New System.Windows.Forms.Label
        Me.TBFII = New System.Windows.Forms.TextBox
        Me.LbFII = New System.Windows.Forms.Label
        Me.btnFechar = New System.Windows.Forms.Button
        Me.lbVermelho = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LbComuns
        '
        Me.LbComuns.AutoSize = True
        Me.LbComuns.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbComuns.Location = New System.Drawing.Point(304, 114)
        Me.LbComuns.Name = "LbComuns"
        Me.LbComuns.Size = New System.Drawing.Size(209, 15)
        Me.LbComuns.TabIndex = 0
        Me.LbComuns.Text = "Prejuízo de Operações Comuns"
        '
        'LbDayTrade
        '
        Me.LbDayTrade.AutoSize = True
        Me.LbDayTrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDayTrade.Location = New System.Drawing.Point(304, 144)
        Me.LbDayTrade.Name = "LbDayTrade"
        Me.LbDayTrade.Size = New System.Drawing.Size(230, 15)
        Me.LbDayTrade.TabIndex = 1
        Me.LbDayTrade.Text = "Prejuízo de Operações Day-Trades"
        '
        'TBComum
        '
        Me.TBComum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBComum.Location = New System.Drawing.Point(585, 111)
        Me.TBComum.Name = "TBComum"
        Me.TBComum.Size = New System.Drawing.Size(100, 22)
        Me.TBComum.TabIndex = 1
        Me.TBComum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TBDayTrade
        '
        Me.TBDayTrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBDayTrade.Location = New System.Drawing.Point(585, 141)
        Me.TBDayTrade.Name = "TBDayTrade"
        Me.TBDayTrade.Size = New System.Drawing.Size(100, 22)
        Me.TBDayTrade.TabIndex = 2
        Me.TBDayTrade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbAqueles
        '
        Me.LbAqueles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAqueles.Location = New System.Drawing.Point(13, 40)
        Me.LbAqueles.Name = "LbAqueles"
        Me.LbAqueles.Size = New System.Drawing.Size(672, 39)
        Me.LbAqueles.TabIndex = 5
        Me.LbAqueles.Text = "São aqueles prejuízos que não puderam ser compensados até o dia 31 de dezembro de " & _
            "2011"
        '
        'btnImportarPrej
        '
        Me.btnImportarPrej.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportarPrej.Location = New System.Drawing.Point(15, 261)
        Me.btnImportarPrej.Name = "btnImportarPrej"
        Me.btnImportarPrej.Size = New System.Drawing.Size(200, 28)
        Me.btnImportarPrej.TabIndex = 0
        Me.btnImportarPrej.Text = "Importar Prejuízos a Compensar"
        Me.btnImportarPrej.UseVisualStyleBackColor = True
        '
        'LbEndereco
        '
        Me.LbEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEndereco.Location = New System.Drawing.Point(12, 172)
        Me.LbEndereco.Name = "LbEndereco"
        Me.LbEndereco.Size = New System.Drawing.Size(203, 82)
        Me.LbEndereco.TabIndex = 151
        Me.LbEndereco.Text = "O programa poderá procurar os Prejuízos a Compensar no EXERCÍCIO ANTERIOR deste i" & _
            "nvestidor, e importá-los para este exercício."
        '
        'LbEAqui
        '
        Me.LbEAqui.AutoSize = True
        Me.LbEAqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEAqui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LbEAqui.Location = New System.Drawing.Point(12, 144)
        Me.LbEAqui.Name = "LbEAqui"
        Me.LbEAqui.Size = New System.Drawing.Size(184, 20)
        Me.LbEAqui.TabIndex = 150
        Me.LbEAqui.Text = "Se preferir não digitar"
        '
        'LbArqSelect
        '
        Me.LbArqSelect.AutoSize = True
        Me.LbArqSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbArqSelect.Location = New System.Drawing.Point(13, 8)
        Me.LbArqSelect.Name = "LbArqSelect"
        Me.LbArqSelect.Size = New System.Drawing.Size(62, 13)
        Me.LbArqSelect.TabIndex = 152
        Me.LbArqSelect.Text = "ArqSelect"
        '
        'TBFII
        '
        Me.TBFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBFII.Location = New System.Drawing.Point(585, 171)
        Me.TBFII.Name = "TBFII"
        Me.TBFII.Size = New System.Drawing.Size(100, 22)
        Me.TBFII.TabIndex = 3
        Me.TBFII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LbFII
        '
        Me.LbFII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFII.Location = New System.Drawing.Point(304, 174)
        Me.LbFII.Name = "LbFII"
        Me.LbFII.Size = New System.Drawing.Size(261, 30)
        Me.LbFII.TabIndex = 153
        Me.LbFII.Text = "Prejuízo de operações com FII - Fundos de Investimento Imobiliário"
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(573, 250)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 4
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'lbVermelho
        '
        Me.lbVermelho.BackColor = System.Drawing.Color.Red
        Me.lbVermelho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbVermelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVermelho.ForeColor = System.Drawing.Color.White
        Me.lbVermelho.Location = New System.Drawing.Point(379, 103)
        Me.lbVermelho.Name = "lbVermelho"
        Me.lbVermelho.Size = New System.Drawing.Size(564, 120)
        Me.lbVermelho.TabIndex = 222
        Me.lbVermelho.Text = resources.GetString("lbVermelho.Text")
        Me.lbVermelho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbVermelho.Visible = False
        '
        'F3Prejuizos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(955, 330)
        Me.Controls.Add(Me.lbVermelho)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.TBFII)
        Me.Controls.Add(Me.LbFII)
        Me.Controls.Add(Me.LbArqSelect)
        Me.Controls.Add(Me.btnImportarPrej)
        Me.Controls.Add(Me.LbEndereco)
        Me.Controls.Add(Me.LbEAqui)
        Me.Controls.Add(Me.LbAqueles)
        Me.Controls.Add(Me.TBDayTrade)
        Me.Controls.Add(Me.TBComum)
        Me.Controls.Add(Me.LbDayTrade)
        Me.Controls.Add(Me.LbComuns)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3Prejuizos"
        Me.Text = "Prejuízos a Compensar - existente no início do ano"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbComuns As System.Windows.Forms.Label
    Friend WithEvents LbDayTrade As System.Windows.Forms.Label
    Friend WithEvents TBComum As System.Windows.Forms.TextBox
    Friend WithEvents TBDayTrade As System.Windows.Forms.TextBox
    Friend WithEvents LbAqueles As System.Windows.Forms.Label
    Friend WithEvents btnImportarPrej As System.Windows.Forms.Button
    Friend WithEvents LbEndereco As System.Windows.Forms.Label
    Friend WithEvents LbEAqui As System.Windows.Forms.Label
    Friend WithEvents LbArqSelect As System.Windows.Forms.Label
    Friend WithEvents TBFII As System.Windows.Forms.TextBox
    Friend WithEvents LbFII As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents lbVermelho As System.Windows.Forms.Label
End Class
