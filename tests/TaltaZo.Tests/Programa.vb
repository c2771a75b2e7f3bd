Imports System.IO

''' <summary>Starts the program in the test process as a user's new start would find it.</summary>
Public Module Programa
    Private ReadOnly instalacao As String = Environment.GetEnvironmentVariable("DRIVE_C")

    ''' <summary>A new, empty drive C: holding only the install that stubs/run laid out.</summary>
    Public Function NovaUnidade() As String
        Dim c As String = Path.Combine(Path.GetTempPath(), "taltazo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(c, "TaltaZo", "Application Files"))
        For Each f In {"TaltaZo.application", "setup.exe"}
            File.Copy(Path.Combine(instalacao, "TaltaZo", f), Path.Combine(c, "TaltaZo", f))
        Next
        Environment.SetEnvironmentVariable("DRIVE_C", c)
        Return Path.Combine(c, "TaltaZo")
    End Function

    ''' <summary>A file in the folder of Fulano's exercise of last year, on the current drive C:.</summary>
    Public Function NaPastaDoExercicio(ByVal nome As String) As String
        Return Path.Combine(Environment.GetEnvironmentVariable("DRIVE_C"), "TaltaZo", "Fulano", CStr(Today.Year - 1), nome)
    End Function

    ''' <summary>The data file of Fulano's exercise of last year.</summary>
    Public Function ArquivoDoExercicio() As String
        Return NaPastaDoExercicio("Fulano_" & (Today.Year - 1) & ".xml")
    End Function

    ''' <summary>The backup the program keeps of that data file.</summary>
    Public Function BackupDoExercicio() As String
        Return NaPastaDoExercicio("aa_Backup_de_Fulano_" & (Today.Year - 1) & ".xml")
    End Function

    ''' <summary>A new drive C:, a first start whose terms are accepted, then the second start.</summary>
    Public Function IniciarComTermosAceitos() As TaltaZo.F1Principal
        NovaUnidade()
        Modais.Responder()
        Iniciar().RBLiEAceito.Checked = True
        Return Iniciar()
    End Function

    ''' <summary>
    ''' Closes every window, gives Module1 its start values again, as a new process has them, and
    ''' shows the start form, whose Load runs as at a user's start.
    ''' </summary>
    Public Function Iniciar() As TaltaZo.F1Principal
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        GetType(TaltaZo.F1Principal).Assembly.GetType("TaltaZo.Module1").TypeInitializer.Invoke(Nothing, Nothing)
        Dim principal As TaltaZo.F1Principal = TaltaZo.My.MyProject.Forms.F1Principal
        principal.Show()
        Application.DoEvents()
        Return principal
    End Function
End Module

''' <summary>Types and clicks as a user does, so that focus moves and Leave/LostFocus run.</summary>
Public Module Usuario
    Public Sub Digitar(ByVal c As Control, ByVal texto As String)
        c.Focus()
        Application.DoEvents()
        ' Typing into a combo goes into its text box, as the keyboard does.
        Dim caixa = GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If TypeOf c Is ComboBox AndAlso caixa.GetValue(c) IsNot Nothing Then c = CType(caixa.GetValue(c), Control)
        c.Text = texto
    End Sub

    Public Sub Clicar(ByVal b As Button)
        b.Focus()
        Application.DoEvents()
        b.PerformClick()
        Application.DoEvents()
    End Sub
End Module
