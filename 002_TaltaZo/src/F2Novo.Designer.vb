<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F2Novo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F2Novo))
        Me.LbNome = New System.Windows.Forms.Label
        Me.TBoxExercicio = New System.Windows.Forms.TextBox
        Me.btnCriarArquivoDeTrabalho = New System.Windows.Forms.Button
        Me.LbAno = New System.Windows.Forms.Label
        Me.LbE = New System.Windows.Forms.Label
        Me.lbExplicativo1 = New System.Windows.Forms.Label
        Me.LbExemplo = New System.Windows.Forms.Label
        Me.LbExercicio = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.LbMsgBox = New System.Windows.Forms.Label
        Me.btnFechar = New System.Windows.Forms.Button
        Me.LbSubstitua = New System.Windows.Forms.Label
        Me.CBoxNome = New System.Windows.Forms.ComboBox
        Me.CBoxAno = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LbNome
        '
        Me.LbNome.AutoSize = True
        Me.LbNome.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNome.Location = New System.Drawing.Point(544, 29)
        Me.LbNome.Name = "LbNome"
        Me.LbNome.Size = New System.Drawing.Size(123, 16)
        Me.LbNome.TabIndex = 21
        Me.LbNome.Text = "NOME do investidor"
        '
        'TBoxExercicio
        '
        Me.TBoxExercicio.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TBoxExercicio.Enabled = False
        Me.TBoxExercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoxExercicio.ForeColor = System.Drawing.Color.Black
        Me.TBoxExercicio.Location = New System.Drawing.Point(547, 140)
        Me.TBoxExercicio.Name = "TBoxExercicio"
        Me.TBoxExercicio.Size = New System.Drawing.Size(385, 29)
        Me.TBoxExercicio.TabIndex = 22
        Me.TBoxExercicio.TabStop = False
        Me.TBoxExercicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCriarArquivoDeTrabalho
        '
        Me.btnCriarArquivoDeTrabalho.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnCriarArquivoDeTrabalho.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btnCriarArquivoDeTrabalho.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCriarArquivoDeTrabalho.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCriarArquivoDeTrabalho.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCriarArquivoDeTrabalho.Image = My.Resources.Resources.KEY04
        Me.btnCriarArquivoDeTrabalho.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCriarArquivoDeTrabalho.Location = New System.Drawing.Point(704, 200)
        Me.btnCriarArquivoDeTrabalho.Name = "btnCriarArquivoDeTrabalho"
        Me.btnCriarArquivoDeTrabalho.Size = New System.Drawing.Size(228, 52)
        Me.btnCriarArquivoDeTrabalho.TabIndex = 5
        Me.btnCriarArquivoDeTrabalho.Text = "    Criar novo Exercício"
        Me.btnCriarArquivoDeTrabalho.UseVisualStyleBackColor = False
        '
        'LbAno
        '
        Me.LbAno.AutoSize = True
        Me.LbAno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAno.Location = New System.Drawing.Point(813, 29)
        Me.LbAno.Name = "LbAno"
        Me.LbAno.Size = New System.Drawing.Size(125, 16)
        Me.LbAno.TabIndex = 25
        Me.LbAno.Text = "ANO das operações"
        '
        'LbE
        '
        Me.LbE.AutoSize = True
        Me.LbE.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbE.Location = New System.Drawing.Point(781, 48)
        Me.LbE.Name = "LbE"
        Me.LbE.Size = New System.Drawing.Size(29, 31)
        Me.LbE.TabIndex = 28
        Me.LbE.Text = "_"
        '
        'lbExplicativo1
        '
        Me.lbExplicativo1.BackColor = System.Drawing.SystemColors.Window
        Me.lbExplicativo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbExplicativo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExplicativo1.Location = New System.Drawing.Point(12, 140)
        Me.lbExplicativo1.Name = "lbExplicativo1"
        Me.lbExplicativo1.Padding = New System.Windows.Forms.Padding(2)
        Me.lbExplicativo1.Size = New System.Drawing.Size(405, 56)
        Me.lbExplicativo1.TabIndex = 77
        Me.lbExplicativo1.Text = "O arquivo .XML   com o nome mostrado no campo à direita,       ===>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "será criado pelo programa e ficará dentro " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "da seg" & _
            "uinte pasta:"
        '
        'LbExemplo
        '
        Me.LbExemplo.AutoSize = True
        Me.LbExemplo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExemplo.Location = New System.Drawing.Point(9, 204)
        Me.LbExemplo.Name = "LbExemplo"
        Me.LbExemplo.Size = New System.Drawing.Size(339, 15)
        Me.LbExemplo.TabIndex = 78
        Me.LbExemplo.Text = "C:\ TaltaZo \ NOME do investidor \ ANO \ Fulano_2009.xml"
        '
        'LbExercicio
        '
        Me.LbExercicio.AutoSize = True
        Me.LbExercicio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExercicio.Location = New System.Drawing.Point(589, 119)
        Me.LbExercicio.Name = "LbExercicio"
        Me.LbExercicio.Size = New System.Drawing.Size(290, 16)
        Me.LbExercicio.TabIndex = 79
        Me.LbExercicio.Text = "Nome do arquivo de dados do Exercício  ( . xml )"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(105, 25)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(112, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Pessoa Física"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(105, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(123, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Pessoa Jurídica"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'LbMsgBox
        '
        Me.LbMsgBox.BackColor = System.Drawing.Color.Aqua
        Me.LbMsgBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbMsgBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbMsgBox.Location = New System.Drawing.Point(507, 270)
        Me.LbMsgBox.Name = "LbMsgBox"
        Me.LbMsgBox.Size = New System.Drawing.Size(336, 120)
        Me.LbMsgBox.TabIndex = 112
        Me.LbMsgBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LbMsgBox.Visible = False
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(820, 304)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 117
        Me.btnFechar.Text = "Fechar"
        Me.btnFechar.UseVisualStyleBackColor = False
        Me.btnFechar.Visible = False
        '
        'LbSubstitua
        '
        Me.LbSubstitua.AutoSize = True
        Me.LbSubstitua.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSubstitua.Location = New System.Drawing.Point(545, 75)
        Me.LbSubstitua.Name = "LbSubstitua"
        Me.LbSubstitua.Size = New System.Drawing.Size(116, 12)
        Me.LbSubstitua.TabIndex = 118
        Me.LbSubstitua.Text = "Use "+ChrW(34)+"_"+ChrW(34)+" ao invés de espaço"
        '
        'CBoxNome
        '
        Me.CBoxNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxNome.FormattingEnabled = True
        Me.CBoxNome.ItemHeight = 20
        Me.CBoxNome.Location = New System.Drawing.Point(547, 48)
        Me.CBoxNome.Name = "CBoxNome"
        Me.CBoxNome.Size = New System.Drawing.Size(228, 28)
        Me.CBoxNome.TabIndex = 119
        '
        'CBoxAno
        '
        Me.CBoxAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBoxAno.FormattingEnabled = True
        Me.CBoxAno.Location = New System.Drawing.Point(816, 48)
        Me.CBoxAno.Name = "CBoxAno"
        Me.CBoxAno.Size = New System.Drawing.Size(116, 28)
        Me.CBoxAno.TabIndex = 120
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(2)
        Me.Label1.Size = New System.Drawing.Size(405, 91)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F2Novo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(995, 404)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LbMsgBox)
        Me.Controls.Add(Me.CBoxAno)
        Me.Controls.Add(Me.CBoxNome)
        Me.Controls.Add(Me.LbSubstitua)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.LbExercicio)
        Me.Controls.Add(Me.LbExemplo)
        Me.Controls.Add(Me.lbExplicativo1)
        Me.Controls.Add(Me.LbE)
        Me.Controls.Add(Me.LbAno)
        Me.Controls.Add(Me.TBoxExercicio)
        Me.Controls.Add(Me.LbNome)
        Me.Controls.Add(Me.btnCriarArquivoDeTrabalho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F2Novo"
        Me.Text = "Criar novo Exercício"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCriarArquivoDeTrabalho As System.Windows.Forms.Button
    Friend WithEvents LbNome As System.Windows.Forms.Label
    Friend WithEvents TBoxExercicio As System.Windows.Forms.TextBox
    Friend WithEvents LbAno As System.Windows.Forms.Label
    Friend WithEvents LbE As System.Windows.Forms.Label
    Friend WithEvents lbExplicativo1 As System.Windows.Forms.Label
    Friend WithEvents LbExemplo As System.Windows.Forms.Label
    Friend WithEvents LbExercicio As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LbMsgBox As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents LbSubstitua As System.Windows.Forms.Label
    Friend WithEvents CBoxNome As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxAno As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
