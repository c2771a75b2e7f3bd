' Maintains a list of reminder texts held in the first column of tbLembre. PREENCHER_LISTA
' rebuilds the list box from the table, and each add or delete is followed by that rebuild and
' then WRITE_XML_NO_ARQUIVO. Choosing a list entry copies its text into TBAviso, which the delete
' button then matches.
Option Explicit On
Imports System.Data.DataRow
Imports System.Data.DataTable
Imports System.Data.DataSet

Public Class F2Lembrete

    Private Sub F2Lembrete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = New System.Drawing.Point(20, 76)

        PREENCHER_LISTA()

    End Sub

    Private Sub PREENCHER_LISTA()

        ' Clearing TBAviso here also empties the input after each add or delete.
        TBAviso.Text = ""

        ListBox1.Items.Clear()

        Dim iContaR As Integer = tbLembre.Rows.Count

        If iContaR > 0 Then
            For i As Integer = 0 To iContaR - 1 Step 1
                ListBox1.Items.Add(tbLembre.Rows(i).Item(0).ToString())
            Next
        End If

    End Sub

    Private Sub btnAdici_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdici.Click

        ' Empty text is ignored, so no blank reminder is added; duplicates are accepted.
        If Not TBAviso.Text = "" Then

            tbLembre.Rows.Add(New Object() {TBAviso.Text})

            PREENCHER_LISTA()

            WRITE_XML_NO_ARQUIVO()

        End If

    End Sub

    Private Sub btnApagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagar.Click

        Dim iContaR As Integer = tbLembre.Rows.Count
        Dim ImLinha As Integer = -1

        If iContaR > 0 Then

            ' Matches the exact text in TBAviso, and only the first equal row is deleted. If
            ' nothing matches, ImLinha stays -1 and nothing changes.
            For i As Integer = 0 To iContaR - 1 Step 1

                If tbLembre.Rows(i).Item(0).ToString() = TBAviso.Text Then
                    ImLinha = i
                    Exit For
                End If

            Next

            If ImLinha >= 0 Then

                tbLembre.Rows(ImLinha).Delete()

                PREENCHER_LISTA()

                WRITE_XML_NO_ARQUIVO()

            End If

        End If

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' Copies the selection into TBAviso so that btnApagar can find the same row by its text.
        TBAviso.Text = ListBox1.SelectedItem

    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click

        Me.Close()

    End Sub

End Class
