<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F1Bonus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F1Bonus))
        Me.LbVoce = New System.Windows.Forms.Label()
        Me.CBUsuario = New System.Windows.Forms.ComboBox()
        Me.btnSolicitar = New System.Windows.Forms.Button()
        Me.LbQual = New System.Windows.Forms.Label()
        Me.LbLogin = New System.Windows.Forms.Label()
        Me.Lb1mais2 = New System.Windows.Forms.Label()
        Me.TBSoma = New System.Windows.Forms.TextBox()
        Me.LbSolici = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LbVoce
        '
        Me.LbVoce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbVoce.Location = New System.Drawing.Point(12, 54)
        Me.LbVoce.Name = "LbVoce"
        Me.LbVoce.Size = New System.Drawing.Size(834, 35)
        Me.LbVoce.TabIndex = 0
        Me.LbVoce.Text = "Se você está conhecendo TaltaZo agora, peça o seu bônus para inserir até 6 oper" & _
            "ações de compra e venda de ações, e assim ter uma pequena amostra do processamen" & _
            "to e dos relatórios disponíveis."
        '
        'CBUsuario
        '
        Me.CBUsuario.FormattingEnabled = True
        Me.CBUsuario.Location = New System.Drawing.Point(15, 149)
        Me.CBUsuario.Name = "CBUsuario"
        Me.CBUsuario.Size = New System.Drawing.Size(164, 21)
        Me.CBUsuario.TabIndex = 2
        '
        'btnSolicitar
        '
        Me.btnSolicitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSolicitar.Location = New System.Drawing.Point(410, 196)
        Me.btnSolicitar.Name = "btnSolicitar"
        Me.btnSolicitar.Size = New System.Drawing.Size(204, 29)
        Me.btnSolicitar.TabIndex = 3
        Me.btnSolicitar.Text = "Solicitar bônus agora"
        Me.btnSolicitar.UseVisualStyleBackColor = True
        '
        'LbQual
        '
        Me.LbQual.AutoSize = True
        Me.LbQual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbQual.Location = New System.Drawing.Point(11, 200)
        Me.LbQual.Name = "LbQual"
        Me.LbQual.Size = New System.Drawing.Size(184, 16)
        Me.LbQual.TabIndex = 3
        Me.LbQual.Text = "Digite o resultado da SOMA ?"
        '
        'LbLogin
        '
        Me.LbLogin.AutoSize = True
        Me.LbLogin.Location = New System.Drawing.Point(12, 130)
        Me.LbLogin.Name = "LbLogin"
        Me.LbLogin.Size = New System.Drawing.Size(249, 13)
        Me.LbLogin.TabIndex = 6
        Me.LbLogin.Text = "LOGIN do Usuário cadastrado no site de TaltaZo"
        '
        'Lb1mais2
        '
        Me.Lb1mais2.AutoSize = True
        Me.Lb1mais2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1mais2.Location = New System.Drawing.Point(256, 200)
        Me.Lb1mais2.Name = "Lb1mais2"
        Me.Lb1mais2.Size = New System.Drawing.Size(48, 16)
        Me.Lb1mais2.TabIndex = 7
        Me.Lb1mais2.Text = "1 + 2  ="
        '
        'TBSoma
        '
        Me.TBSoma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBSoma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBSoma.Location = New System.Drawing.Point(310, 197)
        Me.TBSoma.Name = "TBSoma"
        Me.TBSoma.Size = New System.Drawing.Size(25, 22)
        Me.TBSoma.TabIndex = 1
        Me.TBSoma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbSolici
        '
        Me.LbSolici.AutoSize = True
        Me.LbSolici.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSolici.Location = New System.Drawing.Point(10, 19)
        Me.LbSolici.Name = "LbSolici"
        Me.LbSolici.Size = New System.Drawing.Size(270, 20)
        Me.LbSolici.TabIndex = 11
        Me.LbSolici.Text = "Solicite o seu ""Bônus Para Iniciante""."
        '
        'F1Bonus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 327)
        Me.Controls.Add(Me.LbSolici)
        Me.Controls.Add(Me.TBSoma)
        Me.Controls.Add(Me.Lb1mais2)
        Me.Controls.Add(Me.LbLogin)
        Me.Controls.Add(Me.LbQual)
        Me.Controls.Add(Me.btnSolicitar)
        Me.Controls.Add(Me.CBUsuario)
        Me.Controls.Add(Me.LbVoce)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F1Bonus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaltaZo  - Seja bem-vindo!"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbVoce As System.Windows.Forms.Label
    Friend WithEvents CBUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents btnSolicitar As System.Windows.Forms.Button
    Friend WithEvents LbQual As System.Windows.Forms.Label
    Friend WithEvents LbLogin As System.Windows.Forms.Label
    Friend WithEvents Lb1mais2 As System.Windows.Forms.Label
    Friend WithEvents TBSoma As System.Windows.Forms.TextBox
    Friend WithEvents LbSolici As System.Windows.Forms.Label
End Class
