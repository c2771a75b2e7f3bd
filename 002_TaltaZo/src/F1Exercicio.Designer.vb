<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F1Exercicio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F1Exercicio))
        Me.LbCadaI = New System.Windows.Forms.Label()
        Me.LbUmExer = New System.Windows.Forms.Label()
        Me.LbOQue = New System.Windows.Forms.Label()
        Me.LbComo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnFechaT = New System.Windows.Forms.Button()
        Me.LbRestou = New System.Windows.Forms.Label()
        Me.LbOPrime = New System.Windows.Forms.Label()
        Me.LbBotand = New System.Windows.Forms.Label()
        Me.LbOUsuar = New System.Windows.Forms.Label()
        Me.LbEGrati = New System.Windows.Forms.Label()
        Me.LbEsteP = New System.Windows.Forms.Label()
        Me.LbPrezado = New System.Windows.Forms.Label()
        Me.btnClique = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbCadaI
        '
        Me.LbCadaI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCadaI.Location = New System.Drawing.Point(45, 52)
        Me.LbCadaI.Name = "LbCadaI"
        Me.LbCadaI.Size = New System.Drawing.Size(850, 30)
        Me.LbCadaI.TabIndex = 7
        Me.LbCadaI.Text = resources.GetString("LbCadaI.Text")
        '
        'LbUmExer
        '
        Me.LbUmExer.AutoSize = True
        Me.LbUmExer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbUmExer.Location = New System.Drawing.Point(45, 92)
        Me.LbUmExer.Name = "LbUmExer"
        Me.LbUmExer.Size = New System.Drawing.Size(839, 15)
        Me.LbUmExer.TabIndex = 9
        Me.LbUmExer.Text = "Um ""Exercício"" está vinculado ao arquivo de dados que registra as operações de um " & _
            "investidor num determinado ano, e que fica na sua respectiva pasta."
        '
        'LbOQue
        '
        Me.LbOQue.AutoSize = True
        Me.LbOQue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOQue.Location = New System.Drawing.Point(45, 109)
        Me.LbOQue.Name = "LbOQue"
        Me.LbOQue.Size = New System.Drawing.Size(836, 15)
        Me.LbOQue.TabIndex = 11
        Me.LbOQue.Text = "Veja como o arquivo de um ""Exercício"" é identificado:   --->   NOME do investidor " & _
            "_ ANO das operações    --->    Ex.:  Fulano_2009"
        '
        'LbComo
        '
        Me.LbComo.AutoSize = True
        Me.LbComo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbComo.ForeColor = System.Drawing.Color.Red
        Me.LbComo.Location = New System.Drawing.Point(590, 479)
        Me.LbComo.Name = "LbComo"
        Me.LbComo.Size = New System.Drawing.Size(216, 16)
        Me.LbComo.TabIndex = 12
        Me.LbComo.Text = "Veja os primeiros passos  --->"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightYellow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnFechaT)
        Me.Panel1.Controls.Add(Me.LbRestou)
        Me.Panel1.Controls.Add(Me.LbOPrime)
        Me.Panel1.Controls.Add(Me.LbBotand)
        Me.Panel1.Controls.Add(Me.LbOUsuar)
        Me.Panel1.Controls.Add(Me.LbEGrati)
        Me.Panel1.Location = New System.Drawing.Point(4, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(954, 460)
        Me.Panel1.TabIndex = 46
        Me.Panel1.Visible = False
        '
        'btnFechaT
        '
        Me.btnFechaT.Image = My.Resources.Resources.W95MBX01
        Me.btnFechaT.Location = New System.Drawing.Point(880, 5)
        Me.btnFechaT.Name = "btnFechaT"
        Me.btnFechaT.Size = New System.Drawing.Size(26, 24)
        Me.btnFechaT.TabIndex = 117
        Me.btnFechaT.UseVisualStyleBackColor = True
        '
        'LbRestou
        '
        Me.LbRestou.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRestou.Location = New System.Drawing.Point(7, 400)
        Me.LbRestou.Name = "LbRestou"
        Me.LbRestou.Size = New System.Drawing.Size(921, 50)
        Me.LbRestou.TabIndex = 20
        Me.LbRestou.Text = resources.GetString("LbRestou.Text")
        '
        'LbOPrime
        '
        Me.LbOPrime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOPrime.Location = New System.Drawing.Point(7, 150)
        Me.LbOPrime.Name = "LbOPrime"
        Me.LbOPrime.Size = New System.Drawing.Size(936, 241)
        Me.LbOPrime.TabIndex = 19
        Me.LbOPrime.Text = resources.GetString("LbOPrime.Text")
        '
        'LbBotand
        '
        Me.LbBotand.AutoSize = True
        Me.LbBotand.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbBotand.Location = New System.Drawing.Point(7, 130)
        Me.LbBotand.Name = "LbBotand"
        Me.LbBotand.Size = New System.Drawing.Size(226, 18)
        Me.LbBotand.TabIndex = 18
        Me.LbBotand.Text = "E então, ... vamos começar?"
        '
        'LbOUsuar
        '
        Me.LbOUsuar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbOUsuar.Location = New System.Drawing.Point(7, 41)
        Me.LbOUsuar.Name = "LbOUsuar"
        Me.LbOUsuar.Size = New System.Drawing.Size(936, 82)
        Me.LbOUsuar.TabIndex = 17
        Me.LbOUsuar.Text = resources.GetString("LbOUsuar.Text")
        '
        'LbEGrati
        '
        Me.LbEGrati.AutoSize = True
        Me.LbEGrati.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEGrati.Location = New System.Drawing.Point(7, 20)
        Me.LbEGrati.Name = "LbEGrati"
        Me.LbEGrati.Size = New System.Drawing.Size(761, 18)
        Me.LbEGrati.TabIndex = 16
        Me.LbEGrati.Text = "É grátis fazer o monitoramento das QUANTIDADES DE ATIVOS existentes na carteira do" & _
            " investidor."
        '
        'LbEsteP
        '
        Me.LbEsteP.AutoSize = True
        Me.LbEsteP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbEsteP.Location = New System.Drawing.Point(45, 28)
        Me.LbEsteP.Name = "LbEsteP"
        Me.LbEsteP.Size = New System.Drawing.Size(816, 15)
        Me.LbEsteP.TabIndex = 47
        Me.LbEsteP.Text = "Este aplicativo possibilita fazer a apuração dos resultados e o cálculo do imposto" & _
            " de renda, para um ou vários investidores num mesmo computador."
        '
        'LbPrezado
        '
        Me.LbPrezado.AutoSize = True
        Me.LbPrezado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPrezado.Location = New System.Drawing.Point(45, 8)
        Me.LbPrezado.Name = "LbPrezado"
        Me.LbPrezado.Size = New System.Drawing.Size(130, 15)
        Me.LbPrezado.TabIndex = 48
        Me.LbPrezado.Text = "Prezado(a) usuário(a),"
        '
        'btnClique
        '
        Me.btnClique.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClique.Image = My.Resources.Resources.MSGBOX04
        Me.btnClique.Location = New System.Drawing.Point(818, 475)
        Me.btnClique.Name = "btnClique"
        Me.btnClique.Size = New System.Drawing.Size(26, 24)
        Me.btnClique.TabIndex = 45
        Me.btnClique.TabStop = False
        Me.btnClique.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.Diretorio
        Me.PictureBox1.Location = New System.Drawing.Point(48, 144)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(844, 325)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'F1Exercicio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 506)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LbPrezado)
        Me.Controls.Add(Me.LbEsteP)
        Me.Controls.Add(Me.btnClique)
        Me.Controls.Add(Me.LbComo)
        Me.Controls.Add(Me.LbOQue)
        Me.Controls.Add(Me.LbUmExer)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LbCadaI)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F1Exercicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Um resumo do programa"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbCadaI As System.Windows.Forms.Label
    Friend WithEvents LbUmExer As System.Windows.Forms.Label
    Friend WithEvents LbOQue As System.Windows.Forms.Label
    Friend WithEvents LbComo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnClique As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LbEGrati As System.Windows.Forms.Label
    Friend WithEvents LbOUsuar As System.Windows.Forms.Label
    Friend WithEvents LbBotand As System.Windows.Forms.Label
    Friend WithEvents LbOPrime As System.Windows.Forms.Label
    Friend WithEvents LbRestou As System.Windows.Forms.Label
    Friend WithEvents btnFechaT As System.Windows.Forms.Button
    Friend WithEvents LbEsteP As System.Windows.Forms.Label
    Friend WithEvents LbPrezado As System.Windows.Forms.Label
End Class
