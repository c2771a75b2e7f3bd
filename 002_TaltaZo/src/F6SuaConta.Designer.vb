<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F6SuaConta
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F6SuaConta))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PaAviso1 = New System.Windows.Forms.Panel()
        Me.btnCancelar2 = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.LbNomeUs = New System.Windows.Forms.Label()
        Me.LbQJaTar = New System.Windows.Forms.Label()
        Me.btnBonus = New System.Windows.Forms.Button()
        Me.LbQtdCon = New System.Windows.Forms.Label()
        Me.LbQtdDes = New System.Windows.Forms.Label()
        Me.LbBonus = New System.Windows.Forms.Label()
        Me.LbNuVaiC = New System.Windows.Forms.Label()
        Me.LbBonusS = New System.Windows.Forms.Label()
        Me.LbRefD99 = New System.Windows.Forms.Label()
        Me.btnDica2 = New System.Windows.Forms.Button()
        Me.LbENeces = New System.Windows.Forms.Label()
        Me.TBSenha = New System.Windows.Forms.TextBox()
        Me.LbSenha = New System.Windows.Forms.Label()
        Me.LbNesteE = New System.Windows.Forms.Label()
        Me.CBUsuario = New System.Windows.Forms.ComboBox()
        Me.LbInform = New System.Windows.Forms.Label()
        Me.LbFaltam = New System.Windows.Forms.Label()
        Me.LbLogin = New System.Windows.Forms.Label()
        Me.btnRegistros = New System.Windows.Forms.Button()
        Me.LbUsuario = New System.Windows.Forms.Label()
        Me.LbHa = New System.Windows.Forms.Label()
        Me.btnUsarC = New System.Windows.Forms.Button()
        Me.LbNoExer = New System.Windows.Forms.Label()
        Me.LbConval = New System.Windows.Forms.Label()
        Me.LbOpera = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LbCredit = New System.Windows.Forms.Label()
        Me.LbNuEnvi = New System.Windows.Forms.Label()
        Me.LbRegist = New System.Windows.Forms.Label()
        Me.LbVCobra = New System.Windows.Forms.Label()
        Me.LbFalta2 = New System.Windows.Forms.Label()
        Me.LbVrD99 = New System.Windows.Forms.Label()
        Me.LbNTenta = New System.Windows.Forms.Label()
        Me.btnLimpar = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.LbTentativas = New System.Windows.Forms.Label()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.LbTodas = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LbImagem = New System.Windows.Forms.Label()
        Me.btnOutro = New System.Windows.Forms.Button()
        Me.Captcha1 = New TaltaZo.Captcha()
        Me.LbCliNos = New System.Windows.Forms.Label()
        Me.btnApura = New System.Windows.Forms.Button()
        Me.PPedNaoE = New System.Windows.Forms.Panel()
        Me.btnDica3 = New System.Windows.Forms.Button()
        Me.LbHaPed1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnRefazer = New System.Windows.Forms.Button()
        Me.LbHaPed2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LbDica2 = New System.Windows.Forms.Label()
        Me.lbDica = New System.Windows.Forms.Label()
        Me.btnBOV = New System.Windows.Forms.Button()
        Me.btnBMF = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.PaAviso1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.Captcha1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PPedNaoE.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PaAviso1)
        Me.Panel2.Controls.Add(Me.LbQJaTar)
        Me.Panel2.Controls.Add(Me.btnBonus)
        Me.Panel2.Controls.Add(Me.LbQtdCon)
        Me.Panel2.Controls.Add(Me.LbQtdDes)
        Me.Panel2.Controls.Add(Me.LbBonus)
        Me.Panel2.Controls.Add(Me.LbNuVaiC)
        Me.Panel2.Controls.Add(Me.LbBonusS)
        Me.Panel2.Controls.Add(Me.LbRefD99)
        Me.Panel2.Controls.Add(Me.btnDica2)
        Me.Panel2.Controls.Add(Me.LbENeces)
        Me.Panel2.Controls.Add(Me.TBSenha)
        Me.Panel2.Controls.Add(Me.LbSenha)
        Me.Panel2.Controls.Add(Me.LbNesteE)
        Me.Panel2.Controls.Add(Me.CBUsuario)
        Me.Panel2.Controls.Add(Me.LbInform)
        Me.Panel2.Controls.Add(Me.LbFaltam)
        Me.Panel2.Controls.Add(Me.LbLogin)
        Me.Panel2.Controls.Add(Me.btnRegistros)
        Me.Panel2.Controls.Add(Me.LbUsuario)
        Me.Panel2.Controls.Add(Me.LbHa)
        Me.Panel2.Controls.Add(Me.btnUsarC)
        Me.Panel2.Controls.Add(Me.LbNoExer)
        Me.Panel2.Controls.Add(Me.LbConval)
        Me.Panel2.Controls.Add(Me.LbOpera)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.LbVrD99)
        Me.Panel2.Location = New System.Drawing.Point(12, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(459, 330)
        Me.Panel2.TabIndex = 42
        '
        'PaAviso1
        '
        Me.PaAviso1.BackColor = System.Drawing.Color.Aqua
        Me.PaAviso1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaAviso1.Controls.Add(Me.btnCancelar2)
        Me.PaAviso1.Controls.Add(Me.btnOK)
        Me.PaAviso1.Controls.Add(Me.LbNomeUs)
        Me.PaAviso1.Location = New System.Drawing.Point(81, 133)
        Me.PaAviso1.Name = "PaAviso1"
        Me.PaAviso1.Size = New System.Drawing.Size(308, 120)
        Me.PaAviso1.TabIndex = 132
        Me.PaAviso1.Visible = False
        '
        'btnCancelar2
        '
        Me.btnCancelar2.Location = New System.Drawing.Point(114, 80)
        Me.btnCancelar2.Name = "btnCancelar2"
        Me.btnCancelar2.Size = New System.Drawing.Size(93, 23)
        Me.btnCancelar2.TabIndex = 136
        Me.btnCancelar2.Text = "Cancelar"
        Me.btnCancelar2.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(114, 44)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(93, 23)
        Me.btnOK.TabIndex = 135
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'LbNomeUs
        '
        Me.LbNomeUs.AutoSize = True
        Me.LbNomeUs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNomeUs.Location = New System.Drawing.Point(20, 8)
        Me.LbNomeUs.Name = "LbNomeUs"
        Me.LbNomeUs.Size = New System.Drawing.Size(103, 16)
        Me.LbNomeUs.TabIndex = 13
        Me.LbNomeUs.Text = "Novo Usuário"
        '
        'LbQJaTar
        '
        Me.LbQJaTar.BackColor = System.Drawing.SystemColors.Control
        Me.LbQJaTar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbQJaTar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbQJaTar.Location = New System.Drawing.Point(263, 173)
        Me.LbQJaTar.Name = "LbQJaTar"
        Me.LbQJaTar.Size = New System.Drawing.Size(55, 17)
        Me.LbQJaTar.TabIndex = 256
        Me.LbQJaTar.Text = "0"
        Me.LbQJaTar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBonus
        '
        Me.btnBonus.Image = My.Resources.Resources.MSGBOX04
        Me.btnBonus.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBonus.Location = New System.Drawing.Point(367, 190)
        Me.btnBonus.Name = "btnBonus"
        Me.btnBonus.Size = New System.Drawing.Size(77, 24)
        Me.btnBonus.TabIndex = 254
        Me.btnBonus.Text = "      BÔNUS"
        Me.btnBonus.UseVisualStyleBackColor = True
        '
        'LbQtdCon
        '
        Me.LbQtdCon.AutoSize = True
        Me.LbQtdCon.Location = New System.Drawing.Point(9, 175)
        Me.LbQtdCon.Name = "LbQtdCon"
        Me.LbQtdCon.Size = New System.Drawing.Size(248, 13)
        Me.LbQtdCon.TabIndex = 255
        Me.LbQtdCon.Text = "Quantidade dos pedidos anteriores deste Exercício"
        '
        'LbQtdDes
        '
        Me.LbQtdDes.AutoSize = True
        Me.LbQtdDes.Location = New System.Drawing.Point(9, 154)
        Me.LbQtdDes.Name = "LbQtdDes"
        Me.LbQtdDes.Size = New System.Drawing.Size(126, 13)
        Me.LbQtdDes.TabIndex = 251
        Me.LbQtdDes.Text = "Quantidade deste pedido"
        '
        'LbBonus
        '
        Me.LbBonus.BackColor = System.Drawing.SystemColors.Control
        Me.LbBonus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbBonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbBonus.Location = New System.Drawing.Point(146, 194)
        Me.LbBonus.Name = "LbBonus"
        Me.LbBonus.Size = New System.Drawing.Size(52, 17)
        Me.LbBonus.TabIndex = 248
        Me.LbBonus.Text = "0"
        Me.LbBonus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbNuVaiC
        '
        Me.LbNuVaiC.BackColor = System.Drawing.SystemColors.Control
        Me.LbNuVaiC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNuVaiC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNuVaiC.Location = New System.Drawing.Point(141, 152)
        Me.LbNuVaiC.Name = "LbNuVaiC"
        Me.LbNuVaiC.Size = New System.Drawing.Size(55, 17)
        Me.LbNuVaiC.TabIndex = 247
        Me.LbNuVaiC.Text = "0"
        Me.LbNuVaiC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbBonusS
        '
        Me.LbBonusS.AutoSize = True
        Me.LbBonusS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbBonusS.ForeColor = System.Drawing.Color.Blue
        Me.LbBonusS.Location = New System.Drawing.Point(9, 196)
        Me.LbBonusS.Name = "LbBonusS"
        Me.LbBonusS.Size = New System.Drawing.Size(131, 13)
        Me.LbBonusS.TabIndex = 246
        Me.LbBonusS.Text = "+ Bônus sobre quantidade"
        Me.LbBonusS.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbRefD99
        '
        Me.LbRefD99.AutoSize = True
        Me.LbRefD99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbRefD99.ForeColor = System.Drawing.Color.Blue
        Me.LbRefD99.Location = New System.Drawing.Point(9, 133)
        Me.LbRefD99.Name = "LbRefD99"
        Me.LbRefD99.Size = New System.Drawing.Size(120, 13)
        Me.LbRefD99.TabIndex = 245
        Me.LbRefD99.Text = "+ Bônus referente +D99"
        Me.LbRefD99.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnDica2
        '
        Me.btnDica2.Image = CType(resources.GetObject("btnDica2.Image"), System.Drawing.Image)
        Me.btnDica2.Location = New System.Drawing.Point(301, 42)
        Me.btnDica2.Name = "btnDica2"
        Me.btnDica2.Size = New System.Drawing.Size(26, 24)
        Me.btnDica2.TabIndex = 244
        Me.btnDica2.TabStop = False
        Me.btnDica2.UseVisualStyleBackColor = True
        '
        'LbENeces
        '
        Me.LbENeces.AutoSize = True
        Me.LbENeces.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbENeces.ForeColor = System.Drawing.Color.Blue
        Me.LbENeces.Location = New System.Drawing.Point(9, 43)
        Me.LbENeces.Name = "LbENeces"
        Me.LbENeces.Size = New System.Drawing.Size(276, 15)
        Me.LbENeces.TabIndex = 138
        Me.LbENeces.Text = "É necessário ter uma conta em contas-online.example."
        '
        'TBSenha
        '
        Me.TBSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBSenha.Location = New System.Drawing.Point(153, 289)
        Me.TBSenha.Name = "TBSenha"
        Me.TBSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBSenha.Size = New System.Drawing.Size(122, 26)
        Me.TBSenha.TabIndex = 137
        '
        'LbSenha
        '
        Me.LbSenha.AutoSize = True
        Me.LbSenha.Location = New System.Drawing.Point(150, 273)
        Me.LbSenha.Name = "LbSenha"
        Me.LbSenha.Size = New System.Drawing.Size(38, 13)
        Me.LbSenha.TabIndex = 136
        Me.LbSenha.Text = "Senha"
        '
        'LbNesteE
        '
        Me.LbNesteE.AutoSize = True
        Me.LbNesteE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNesteE.Location = New System.Drawing.Point(9, 99)
        Me.LbNesteE.Name = "LbNesteE"
        Me.LbNesteE.Size = New System.Drawing.Size(84, 13)
        Me.LbNesteE.TabIndex = 134
        Me.LbNesteE.Text = "No Exercício -->"
        Me.LbNesteE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CBUsuario
        '
        Me.CBUsuario.FormattingEnabled = True
        Me.CBUsuario.Location = New System.Drawing.Point(12, 289)
        Me.CBUsuario.Name = "CBUsuario"
        Me.CBUsuario.Size = New System.Drawing.Size(135, 21)
        Me.CBUsuario.TabIndex = 0
        '
        'LbInform
        '
        Me.LbInform.AutoSize = True
        Me.LbInform.BackColor = System.Drawing.Color.GreenYellow
        Me.LbInform.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbInform.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbInform.Location = New System.Drawing.Point(12, 69)
        Me.LbInform.Name = "LbInform"
        Me.LbInform.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LbInform.Size = New System.Drawing.Size(165, 15)
        Me.LbInform.TabIndex = 128
        Me.LbInform.Text = " Clique ""Re"" para atualizar "
        Me.LbInform.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbFaltam
        '
        Me.LbFaltam.BackColor = System.Drawing.SystemColors.Control
        Me.LbFaltam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbFaltam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFaltam.Location = New System.Drawing.Point(289, 96)
        Me.LbFaltam.Name = "LbFaltam"
        Me.LbFaltam.Size = New System.Drawing.Size(55, 20)
        Me.LbFaltam.TabIndex = 121
        Me.LbFaltam.Text = "0"
        Me.LbFaltam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbLogin
        '
        Me.LbLogin.AutoSize = True
        Me.LbLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLogin.Location = New System.Drawing.Point(8, 10)
        Me.LbLogin.Name = "LbLogin"
        Me.LbLogin.Size = New System.Drawing.Size(432, 20)
        Me.LbLogin.TabIndex = 27
        Me.LbLogin.Text = "Usar créditos para convalidar registros de operações"
        '
        'btnRegistros
        '
        Me.btnRegistros.AutoSize = True
        Me.btnRegistros.BackColor = System.Drawing.Color.Yellow
        Me.btnRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistros.Image = My.Resources.Resources.CHECKMRK
        Me.btnRegistros.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegistros.Location = New System.Drawing.Point(335, 42)
        Me.btnRegistros.Name = "btnRegistros"
        Me.btnRegistros.Size = New System.Drawing.Size(100, 23)
        Me.btnRegistros.TabIndex = 3
        Me.btnRegistros.Text = "     Pendências"
        Me.btnRegistros.UseVisualStyleBackColor = False
        '
        'LbUsuario
        '
        Me.LbUsuario.AutoSize = True
        Me.LbUsuario.Location = New System.Drawing.Point(9, 273)
        Me.LbUsuario.Name = "LbUsuario"
        Me.LbUsuario.Size = New System.Drawing.Size(43, 13)
        Me.LbUsuario.TabIndex = 0
        Me.LbUsuario.Text = "Usuário"
        '
        'LbHa
        '
        Me.LbHa.AutoSize = True
        Me.LbHa.Location = New System.Drawing.Point(263, 99)
        Me.LbHa.Name = "LbHa"
        Me.LbHa.Size = New System.Drawing.Size(19, 13)
        Me.LbHa.TabIndex = 37
        Me.LbHa.Text = "há"
        '
        'btnUsarC
        '
        Me.btnUsarC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUsarC.ForeColor = System.Drawing.Color.OliveDrab
        Me.btnUsarC.Location = New System.Drawing.Point(281, 273)
        Me.btnUsarC.Name = "btnUsarC"
        Me.btnUsarC.Size = New System.Drawing.Size(163, 52)
        Me.btnUsarC.TabIndex = 2
        Me.btnUsarC.Text = "Usar créditos da sua conta"
        Me.btnUsarC.UseVisualStyleBackColor = True
        '
        'LbNoExer
        '
        Me.LbNoExer.BackColor = System.Drawing.SystemColors.Control
        Me.LbNoExer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNoExer.Location = New System.Drawing.Point(95, 96)
        Me.LbNoExer.Name = "LbNoExer"
        Me.LbNoExer.Size = New System.Drawing.Size(160, 20)
        Me.LbNoExer.TabIndex = 32
        Me.LbNoExer.Text = "Fulano.xml"
        Me.LbNoExer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbConval
        '
        Me.LbConval.AutoSize = True
        Me.LbConval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConval.Location = New System.Drawing.Point(361, 115)
        Me.LbConval.Name = "LbConval"
        Me.LbConval.Size = New System.Drawing.Size(70, 13)
        Me.LbConval.TabIndex = 33
        Me.LbConval.Text = "convalidadas"
        Me.LbConval.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbOpera
        '
        Me.LbOpera.AutoSize = True
        Me.LbOpera.Location = New System.Drawing.Point(353, 99)
        Me.LbOpera.Name = "LbOpera"
        Me.LbOpera.Size = New System.Drawing.Size(78, 13)
        Me.LbOpera.TabIndex = 36
        Me.LbOpera.Text = "operações não"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.LbCredit)
        Me.GroupBox1.Controls.Add(Me.LbNuEnvi)
        Me.GroupBox1.Controls.Add(Me.LbRegist)
        Me.GroupBox1.Controls.Add(Me.LbVCobra)
        Me.GroupBox1.Controls.Add(Me.LbFalta2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(5, 223)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(439, 36)
        Me.GroupBox1.TabIndex = 259
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resumo:"
        '
        'LbCredit
        '
        Me.LbCredit.AutoSize = True
        Me.LbCredit.Location = New System.Drawing.Point(125, 17)
        Me.LbCredit.Name = "LbCredit"
        Me.LbCredit.Size = New System.Drawing.Size(120, 13)
        Me.LbCredit.TabIndex = 253
        Me.LbCredit.Text = "créditos para convalidar"
        '
        'LbNuEnvi
        '
        Me.LbNuEnvi.BackColor = System.Drawing.SystemColors.Control
        Me.LbNuEnvi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNuEnvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNuEnvi.Location = New System.Drawing.Point(60, 15)
        Me.LbNuEnvi.Name = "LbNuEnvi"
        Me.LbNuEnvi.Size = New System.Drawing.Size(59, 17)
        Me.LbNuEnvi.TabIndex = 249
        Me.LbNuEnvi.Text = "0"
        Me.LbNuEnvi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbRegist
        '
        Me.LbRegist.AutoSize = True
        Me.LbRegist.Location = New System.Drawing.Point(316, 17)
        Me.LbRegist.Name = "LbRegist"
        Me.LbRegist.Size = New System.Drawing.Size(117, 13)
        Me.LbRegist.TabIndex = 258
        Me.LbRegist.Text = "registros de operações."
        '
        'LbVCobra
        '
        Me.LbVCobra.AutoSize = True
        Me.LbVCobra.Location = New System.Drawing.Point(8, 17)
        Me.LbVCobra.Name = "LbVCobra"
        Me.LbVCobra.Size = New System.Drawing.Size(45, 13)
        Me.LbVCobra.TabIndex = 252
        Me.LbVCobra.Text = "Vai usar"
        '
        'LbFalta2
        '
        Me.LbFalta2.BackColor = System.Drawing.SystemColors.Control
        Me.LbFalta2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbFalta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFalta2.Location = New System.Drawing.Point(251, 15)
        Me.LbFalta2.Name = "LbFalta2"
        Me.LbFalta2.Size = New System.Drawing.Size(59, 17)
        Me.LbFalta2.TabIndex = 257
        Me.LbFalta2.Text = "0"
        Me.LbFalta2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbVrD99
        '
        Me.LbVrD99.BackColor = System.Drawing.SystemColors.Control
        Me.LbVrD99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbVrD99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVrD99.Location = New System.Drawing.Point(133, 131)
        Me.LbVrD99.Name = "LbVrD99"
        Me.LbVrD99.Size = New System.Drawing.Size(52, 17)
        Me.LbVrD99.TabIndex = 260
        Me.LbVrD99.Text = "0"
        Me.LbVrD99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbNTenta
        '
        Me.LbNTenta.BackColor = System.Drawing.SystemColors.Control
        Me.LbNTenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNTenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNTenta.Location = New System.Drawing.Point(196, 98)
        Me.LbNTenta.Name = "LbNTenta"
        Me.LbNTenta.Size = New System.Drawing.Size(57, 22)
        Me.LbNTenta.TabIndex = 26
        Me.LbNTenta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLimpar
        '
        Me.btnLimpar.Location = New System.Drawing.Point(266, 98)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(57, 23)
        Me.btnLimpar.TabIndex = 17
        Me.btnLimpar.Text = "Limpar"
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.Yellow
        Me.btn0.Location = New System.Drawing.Point(296, 60)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(27, 23)
        Me.btn0.TabIndex = 16
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.Yellow
        Me.btn9.Location = New System.Drawing.Point(266, 60)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(27, 23)
        Me.btn9.TabIndex = 15
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.Yellow
        Me.btn8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn8.Location = New System.Drawing.Point(236, 60)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(27, 23)
        Me.btn8.TabIndex = 14
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'LbTentativas
        '
        Me.LbTentativas.AutoSize = True
        Me.LbTentativas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTentativas.Location = New System.Drawing.Point(96, 103)
        Me.LbTentativas.Name = "LbTentativas"
        Me.LbTentativas.Size = New System.Drawing.Size(90, 13)
        Me.LbTentativas.TabIndex = 13
        Me.LbTentativas.Text = "1 de 3 Tentativas"
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.Yellow
        Me.btn7.Location = New System.Drawing.Point(206, 60)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(27, 23)
        Me.btn7.TabIndex = 13
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.Yellow
        Me.btn1.Location = New System.Drawing.Point(176, 26)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(27, 23)
        Me.btn1.TabIndex = 7
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.Yellow
        Me.btn6.Location = New System.Drawing.Point(176, 60)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(27, 23)
        Me.btn6.TabIndex = 12
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.Yellow
        Me.btn2.ForeColor = System.Drawing.Color.White
        Me.btn2.Location = New System.Drawing.Point(206, 26)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(27, 23)
        Me.btn2.TabIndex = 8
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.Yellow
        Me.btn5.Location = New System.Drawing.Point(296, 26)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(27, 23)
        Me.btn5.TabIndex = 11
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.Yellow
        Me.btn3.Location = New System.Drawing.Point(236, 26)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(27, 23)
        Me.btn3.TabIndex = 9
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.Yellow
        Me.btn4.Location = New System.Drawing.Point(266, 26)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(27, 23)
        Me.btn4.TabIndex = 10
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(835, 266)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 61)
        Me.btnFechar.TabIndex = 7
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'LbTodas
        '
        Me.LbTodas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTodas.Location = New System.Drawing.Point(515, 148)
        Me.LbTodas.Name = "LbTodas"
        Me.LbTodas.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbTodas.Size = New System.Drawing.Size(207, 164)
        Me.LbTodas.TabIndex = 153
        Me.LbTodas.Text = resources.GetString("LbTodas.Text")
        Me.LbTodas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.LbImagem)
        Me.Panel3.Controls.Add(Me.btnOutro)
        Me.Panel3.Controls.Add(Me.Captcha1)
        Me.Panel3.Controls.Add(Me.LbCliNos)
        Me.Panel3.Controls.Add(Me.btn0)
        Me.Panel3.Controls.Add(Me.btn9)
        Me.Panel3.Controls.Add(Me.btn8)
        Me.Panel3.Controls.Add(Me.LbTentativas)
        Me.Panel3.Controls.Add(Me.btnLimpar)
        Me.Panel3.Controls.Add(Me.btn7)
        Me.Panel3.Controls.Add(Me.btn1)
        Me.Panel3.Controls.Add(Me.LbNTenta)
        Me.Panel3.Controls.Add(Me.btn6)
        Me.Panel3.Controls.Add(Me.btn2)
        Me.Panel3.Controls.Add(Me.btn4)
        Me.Panel3.Controls.Add(Me.btn5)
        Me.Panel3.Controls.Add(Me.btn3)
        Me.Panel3.Location = New System.Drawing.Point(127, 384)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 136)
        Me.Panel3.TabIndex = 148
        '
        'LbImagem
        '
        Me.LbImagem.AutoSize = True
        Me.LbImagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbImagem.Location = New System.Drawing.Point(58, 4)
        Me.LbImagem.Name = "LbImagem"
        Me.LbImagem.Size = New System.Drawing.Size(44, 13)
        Me.LbImagem.TabIndex = 33
        Me.LbImagem.Text = "Imagem"
        '
        'btnOutro
        '
        Me.btnOutro.Location = New System.Drawing.Point(6, 95)
        Me.btnOutro.Name = "btnOutro"
        Me.btnOutro.Size = New System.Drawing.Size(60, 23)
        Me.btnOutro.TabIndex = 29
        Me.btnOutro.Text = "Outro"
        Me.btnOutro.UseVisualStyleBackColor = True
        '
        'Captcha1
        '
        Me.Captcha1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Captcha1.CaptchaTextLength = 8
        Me.Captcha1.Location = New System.Drawing.Point(6, 26)
        Me.Captcha1.Name = "Captcha1"
        Me.Captcha1.NumberOfLines = 50
        Me.Captcha1.RandomCharacters = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmopqrstuvwxyz1234567890"
        Me.Captcha1.Size = New System.Drawing.Size(150, 69)
        Me.Captcha1.TabIndex = 32
        Me.Captcha1.TabStop = False
        Me.Captcha1.TextColor = System.Drawing.Color.Gray
        '
        'LbCliNos
        '
        Me.LbCliNos.AutoSize = True
        Me.LbCliNos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCliNos.Location = New System.Drawing.Point(200, 4)
        Me.LbCliNos.Name = "LbCliNos"
        Me.LbCliNos.Size = New System.Drawing.Size(99, 13)
        Me.LbCliNos.TabIndex = 31
        Me.LbCliNos.Text = "Clique nos números"
        '
        'btnApura
        '
        Me.btnApura.BackColor = System.Drawing.Color.Yellow
        Me.btnApura.Image = My.Resources.Resources.NOTE04
        Me.btnApura.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApura.Location = New System.Drawing.Point(847, 172)
        Me.btnApura.Name = "btnApura"
        Me.btnApura.Size = New System.Drawing.Size(100, 23)
        Me.btnApura.TabIndex = 6
        Me.btnApura.Text = "     Carteira"
        Me.btnApura.UseVisualStyleBackColor = False
        '
        'PPedNaoE
        '
        Me.PPedNaoE.BackColor = System.Drawing.Color.Red
        Me.PPedNaoE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PPedNaoE.Controls.Add(Me.btnDica3)
        Me.PPedNaoE.Controls.Add(Me.LbHaPed1)
        Me.PPedNaoE.Controls.Add(Me.btnCancelar)
        Me.PPedNaoE.Controls.Add(Me.btnRefazer)
        Me.PPedNaoE.Controls.Add(Me.LbHaPed2)
        Me.PPedNaoE.Location = New System.Drawing.Point(497, 4)
        Me.PPedNaoE.Name = "PPedNaoE"
        Me.PPedNaoE.Size = New System.Drawing.Size(450, 120)
        Me.PPedNaoE.TabIndex = 155
        Me.PPedNaoE.Visible = False
        '
        'btnDica3
        '
        Me.btnDica3.Image = CType(resources.GetObject("btnDica3.Image"), System.Drawing.Image)
        Me.btnDica3.Location = New System.Drawing.Point(265, 87)
        Me.btnDica3.Name = "btnDica3"
        Me.btnDica3.Size = New System.Drawing.Size(26, 24)
        Me.btnDica3.TabIndex = 245
        Me.btnDica3.TabStop = False
        Me.btnDica3.UseVisualStyleBackColor = True
        '
        'LbHaPed1
        '
        Me.LbHaPed1.AutoSize = True
        Me.LbHaPed1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbHaPed1.ForeColor = System.Drawing.Color.White
        Me.LbHaPed1.Location = New System.Drawing.Point(3, 1)
        Me.LbHaPed1.Name = "LbHaPed1"
        Me.LbHaPed1.Size = New System.Drawing.Size(437, 15)
        Me.LbHaPed1.TabIndex = 3
        Me.LbHaPed1.Text = "Este pedido de créditos está FORMULADO - refere-se a 1333 notas"
        Me.LbHaPed1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(330, 86)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 25)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "Cancelar pedido"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnRefazer
        '
        Me.btnRefazer.Location = New System.Drawing.Point(76, 86)
        Me.btnRefazer.Name = "btnRefazer"
        Me.btnRefazer.Size = New System.Drawing.Size(148, 25)
        Me.btnRefazer.TabIndex = 4
        Me.btnRefazer.Text = "Refazer o pedido ..."
        Me.btnRefazer.UseVisualStyleBackColor = True
        '
        'LbHaPed2
        '
        Me.LbHaPed2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbHaPed2.ForeColor = System.Drawing.Color.White
        Me.LbHaPed2.Location = New System.Drawing.Point(3, 18)
        Me.LbHaPed2.Name = "LbHaPed2"
        Me.LbHaPed2.Size = New System.Drawing.Size(442, 60)
        Me.LbHaPed2.TabIndex = 0
        Me.LbHaPed2.Text = resources.GetString("LbHaPed2.Text")
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LbDica2
        '
        Me.LbDica2.BackColor = System.Drawing.Color.Aqua
        Me.LbDica2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbDica2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDica2.Location = New System.Drawing.Point(507, 135)
        Me.LbDica2.Name = "LbDica2"
        Me.LbDica2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.LbDica2.Size = New System.Drawing.Size(244, 210)
        Me.LbDica2.TabIndex = 157
        Me.LbDica2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LbDica2.Visible = False
        '
        'lbDica
        '
        Me.lbDica.BackColor = System.Drawing.Color.GreenYellow
        Me.lbDica.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbDica.Location = New System.Drawing.Point(637, 172)
        Me.lbDica.Name = "lbDica"
        Me.lbDica.Size = New System.Drawing.Size(204, 23)
        Me.lbDica.TabIndex = 247
        Me.lbDica.Text = "Apuração da Carteira"
        Me.lbDica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbDica.Visible = False
        '
        'btnBOV
        '
        Me.btnBOV.BackColor = System.Drawing.Color.Yellow
        Me.btnBOV.Image = CType(resources.GetObject("btnBOV.Image"), System.Drawing.Image)
        Me.btnBOV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBOV.Location = New System.Drawing.Point(805, 210)
        Me.btnBOV.Name = "btnBOV"
        Me.btnBOV.Size = New System.Drawing.Size(60, 23)
        Me.btnBOV.TabIndex = 249
        Me.btnBOV.Text = "       BOV"
        Me.btnBOV.UseVisualStyleBackColor = False
        '
        'btnBMF
        '
        Me.btnBMF.BackColor = System.Drawing.Color.Yellow
        Me.btnBMF.Image = CType(resources.GetObject("btnBMF.Image"), System.Drawing.Image)
        Me.btnBMF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBMF.Location = New System.Drawing.Point(887, 210)
        Me.btnBMF.Name = "btnBMF"
        Me.btnBMF.Size = New System.Drawing.Size(60, 23)
        Me.btnBMF.TabIndex = 248
        Me.btnBMF.Text = "       BMF"
        Me.btnBMF.UseVisualStyleBackColor = False
        '
        'F6SuaConta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(974, 562)
        Me.Controls.Add(Me.LbDica2)
        Me.Controls.Add(Me.lbDica)
        Me.Controls.Add(Me.LbTodas)
        Me.Controls.Add(Me.PPedNaoE)
        Me.Controls.Add(Me.btnApura)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnBOV)
        Me.Controls.Add(Me.btnBMF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F6SuaConta"
        Me.Text = "Usar créditos para convalidar os registros de operações"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PaAviso1.ResumeLayout(False)
        Me.PaAviso1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.Captcha1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PPedNaoE.ResumeLayout(False)
        Me.PPedNaoE.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LbConval As System.Windows.Forms.Label
    Friend WithEvents LbNoExer As System.Windows.Forms.Label
    Friend WithEvents LbLogin As System.Windows.Forms.Label
    Friend WithEvents LbUsuario As System.Windows.Forms.Label
    Friend WithEvents LbNTenta As System.Windows.Forms.Label
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents btnUsarC As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents LbTentativas As System.Windows.Forms.Label
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents LbHa As System.Windows.Forms.Label
    Friend WithEvents LbOpera As System.Windows.Forms.Label
    Friend WithEvents btnRegistros As System.Windows.Forms.Button
    Friend WithEvents LbFaltam As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LbTodas As System.Windows.Forms.Label
    Friend WithEvents LbInform As System.Windows.Forms.Label
    Friend WithEvents btnApura As System.Windows.Forms.Button
    Friend WithEvents CBUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents PPedNaoE As System.Windows.Forms.Panel
    Friend WithEvents LbHaPed2 As System.Windows.Forms.Label
    Friend WithEvents btnRefazer As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents LbHaPed1 As System.Windows.Forms.Label
    Friend WithEvents PaAviso1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancelar2 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents LbNomeUs As System.Windows.Forms.Label
    Friend WithEvents LbNesteE As System.Windows.Forms.Label
    Friend WithEvents LbSenha As System.Windows.Forms.Label
    Friend WithEvents TBSenha As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LbENeces As System.Windows.Forms.Label
    Friend WithEvents LbDica2 As System.Windows.Forms.Label
    Friend WithEvents btnDica2 As System.Windows.Forms.Button
    Friend WithEvents lbDica As System.Windows.Forms.Label
    Friend WithEvents btnBOV As System.Windows.Forms.Button
    Friend WithEvents btnBMF As System.Windows.Forms.Button
    Friend WithEvents btnOutro As System.Windows.Forms.Button
    Friend WithEvents LbCliNos As System.Windows.Forms.Label
    Friend WithEvents Captcha1 As TaltaZo.Captcha
    Friend WithEvents LbRefD99 As System.Windows.Forms.Label
    Friend WithEvents LbNuVaiC As System.Windows.Forms.Label
    Friend WithEvents LbBonusS As System.Windows.Forms.Label
    Friend WithEvents LbBonus As System.Windows.Forms.Label
    Friend WithEvents LbNuEnvi As System.Windows.Forms.Label
    Friend WithEvents LbQtdDes As System.Windows.Forms.Label
    Friend WithEvents LbVCobra As System.Windows.Forms.Label
    Friend WithEvents LbCredit As System.Windows.Forms.Label
    Friend WithEvents btnBonus As System.Windows.Forms.Button
    Friend WithEvents LbQtdCon As System.Windows.Forms.Label
    Friend WithEvents LbQJaTar As System.Windows.Forms.Label
    Friend WithEvents LbRegist As System.Windows.Forms.Label
    Friend WithEvents LbFalta2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LbVrD99 As System.Windows.Forms.Label
    Friend WithEvents btnDica3 As System.Windows.Forms.Button
    Friend WithEvents LbImagem As System.Windows.Forms.Label

End Class
