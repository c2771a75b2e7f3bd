''' <summary>
''' Lets the user change only the day part of one of 24 dates held in the shared table tbDtExer.
''' Picking a list entry loads its first two characters into TBDia. Typing two digits or pressing
''' Enter moves focus away, and TBDia_Leave then checks the new day with VERIFICAR_DATA. If the
''' check passes, the value in sDtPregao is written to the table and sDExe, persisted with
''' WRITE_XML_NO_ARQUIVO, and the list is rebuilt.
''' </summary>
Public Class F3AlterarData

    Dim iL As Integer = -1
    Private sDtAntig As String

    Private Sub F3AdequarData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(20, 76)

        Dim I As Integer
        ' List index equals table row index, which TBDia_Leave relies on when writing back through
        ' iL.
        For I = 0 To 23
            Me.ListBox1.Items.Add(tbDtExer.Rows(I).Item(0).ToString)
        Next

        If Me.ListBox1.Items.Count > 0 Then
            ' -- se existir dados selecione o primeiro item
            iL = 0
        Else
            Me.TBDia.Text = ""
        End If


    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If Me.ListBox1.SelectedItem Is Nothing Then Exit Sub
        TBDia.Enabled = True
        Me.sDtAntig = Me.ListBox1.SelectedItem.ToString
        iL = Me.ListBox1.SelectedIndex
        ' The entry's first two characters are taken as the day.
        Me.TBDia.Text = Microsoft.VisualBasic.Left(Me.sDtAntig, 2)
        Me.TBDia.Focus()
    End Sub

    Private Sub TBDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBDia.KeyPress
        '-Ok--Só aceita numero-'
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
        ' Enter becomes Tab so focus leaves TBDia and its Leave handler runs.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TBDia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBDia.KeyUp

        ' Once two digits are typed, moving focus to the list fires TBDia_Leave; reselecting iL
        ' keeps the same entry chosen.
        If (Len(Me.TBDia.Text) > 1) Then
            Me.ListBox1.Focus()
            Me.ListBox1.SelectedIndex = iL
        End If
    End Sub

    Private Sub TBDia_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBDia.Leave

        If Me.TBDia.Text <> Microsoft.VisualBasic.Left(sDtAntig, 2) Then

            ' For example, typing "12" over an entry starting "05" checks "12" joined to that
            ' entry's last eight characters.
            If VERIFICAR_DATA(Me.TBDia.Text & Microsoft.VisualBasic.Right(sDtAntig, 8)) = "data invalida" Then

                Me.TBDia.Text = Microsoft.VisualBasic.Left(sDtAntig, 2)

            Else

                tbDtExer.Rows(iL).Item(0) = sDtPregao
                sDExe(iL) = sDtPregao

                WRITE_XML_NO_ARQUIVO()

                Dim I As Integer
                Me.ListBox1.Items.Clear()
                For I = 0 To 23
                    Me.ListBox1.Items.Add(tbDtExer.Rows(I).Item(0).ToString)
                Next

                MsgBox("A data foi alterada.    ")

            End If
        End If
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

End Class
