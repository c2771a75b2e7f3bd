<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3AlterarData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F3AlterarData))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.TBDia = New System.Windows.Forms.TextBox
        Me.LbClique = New System.Windows.Forms.Label
        Me.LbAlterar = New System.Windows.Forms.Label
        Me.btnFechar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(112, 61)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(129, 316)
        Me.ListBox1.TabIndex = 0
        '
        'TBDia
        '
        Me.TBDia.Enabled = False
        Me.TBDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBDia.Location = New System.Drawing.Point(344, 74)
        Me.TBDia.Name = "TBDia"
        Me.TBDia.Size = New System.Drawing.Size(77, 35)
        Me.TBDia.TabIndex = 1
        Me.TBDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LbClique
        '
        Me.LbClique.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbClique.Location = New System.Drawing.Point(108, 9)
        Me.LbClique.Name = "LbClique"
        Me.LbClique.Size = New System.Drawing.Size(133, 40)
        Me.LbClique.TabIndex = 3
        Me.LbClique.Text = "Clique na linha" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data de Vencimento"
        Me.LbClique.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbAlterar
        '
        Me.LbAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAlterar.Location = New System.Drawing.Point(305, 9)
        Me.LbAlterar.Name = "LbAlterar"
        Me.LbAlterar.Size = New System.Drawing.Size(157, 62)
        Me.LbAlterar.TabIndex = 10
        Me.LbAlterar.Text = "Alterar o DIA de Vencimento da opção" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """dd"""
        Me.LbAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = My.Resources.Resources.W95MBX01
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnFechar.Location = New System.Drawing.Point(449, 325)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(112, 52)
        Me.btnFechar.TabIndex = 117
        Me.btnFechar.Text = "Voltar"
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'F3AlterarData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 415)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.LbAlterar)
        Me.Controls.Add(Me.LbClique)
        Me.Controls.Add(Me.TBDia)
        Me.Controls.Add(Me.ListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3AlterarData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Alterar a Data de Vencimento de opção"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TBDia As System.Windows.Forms.TextBox
    Friend WithEvents LbClique As System.Windows.Forms.Label
    Friend WithEvents LbAlterar As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
