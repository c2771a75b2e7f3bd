Imports System.Reflection

''' <summary>
''' Answers the modal windows that the program opens (MsgBox, InputBox, file and print dialogs)
''' as a user would: a timer finds the window and clicks or fills it. The program is not changed.
''' </summary>
Public Module Modais
    ''' <summary>The texts of the message boxes answered since the last Responder.</summary>
    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>Run when a message box is seen, before it is answered. Responder clears it.</summary>
    Public AoVerMensagem As Action
    Private ReadOnly respostas As New Queue(Of Object)
    Private ReadOnly vistas As New Dictionary(Of Form, Object)
    Private WithEvents relogio As Timer

    ''' <summary>
    ''' Each answer serves the next modal window in turn: a DialogResult for a message box, a
    ''' String typed into an InputBox or picked in a file dialog. With none left, a message box
    ''' gets OK, an InputBox is cancelled and a dialog gets OK as it stands.
    ''' </summary>
    Public Sub Responder(ParamArray r() As Object)
        Mensagens.Clear() : respostas.Clear() : AoVerMensagem = Nothing
        For Each x In r : respostas.Enqueue(x) : Next
        If relogio Is Nothing Then
            relogio = New Timer With {.Interval = 50}
            ' An exception in an event, which a user would see in Mono's error window, is kept
            ' among the messages, so that no test passes over it.
            AddHandler Application.ThreadException, Sub(s, e) Mensagens.Add("Exceção: " & e.Exception.ToString())
        End If
        relogio.Start()
    End Sub

    Private Function Proxima(Of T)(ByVal padrao As T) As T
        If respostas.Count > 0 AndAlso TypeOf respostas.Peek() Is T Then Return CType(respostas.Dequeue(), T)
        Return padrao
    End Function

    Private Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Dim t As Type = o.GetType()
        Do While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    Private Sub relogio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles relogio.Tick
        For Each fechada In vistas.Keys.Where(Function(x) x.IsDisposed OrElse Not x.Visible).ToList()
            vistas.Remove(fechada)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            Dim dono As Object = Campo(f, "owner")
            If TypeOf dono Is FileDialog Then
                ' A file dialog may still be settling when first seen: the name is typed again
                ' on each tick until the dialog accepts it.
                If Not vistas.ContainsKey(f) Then vistas(f) = Proxima("")
                CType(Campo(dono, "fileNameComboBox"), ComboBox).Text = CStr(vistas(f))
                CType(Campo(dono, "openSaveButton"), Button).PerformClick()
                Continue For
            End If
            If vistas.ContainsKey(f) Then Continue For
            vistas(f) = Nothing
            If f.GetType().Name = "MessageBoxForm" Then
                Mensagens.Add(CStr(Campo(f, "msgbox_text")))
                If AoVerMensagem IsNot Nothing Then AoVerMensagem()
                f.DialogResult = Proxima(DialogResult.OK)
            ElseIf dono IsNot Nothing Then
                f.DialogResult = DialogResult.OK
            ElseIf f.Controls.OfType(Of TextBox)().Count = 1 AndAlso f.GetType() Is GetType(Form) Then
                Dim texto As String = Proxima(Of String)(Nothing)
                If texto Is Nothing Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    f.Controls.OfType(Of TextBox)().First().Text = texto
                    f.DialogResult = DialogResult.OK
                End If
            Else
                vistas.Remove(f)
            End If
        Next
    End Sub
End Module
