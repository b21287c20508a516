Imports System.IO
Imports Xunit
Imports LANNONOR_MAIL

Public Class MailTests

    ''' <summary>
    ''' LANNONOR_MAIL, run as a user runs it, mails the clipboard's text (or, with an empty
    ''' clipboard, nothing), shows its message, and ends once the message is answered.
    ''' </summary>
    <Theory>
    <InlineData("Calcul : 860,66 €")>
    <InlineData("")>
    Public Sub SendsTheClipboardAndEnds(ByVal clipboard As String)
        ' The outbox beside the test binary is emptied first, so any file found in it later was
        ' written by this run of the program.
        Dim outbox = Path.Combine(Application.StartupPath, "outbox")
        If Directory.Exists(outbox) Then Directory.Delete(outbox, True)
        ' xclip takes the clipboard text from its standard input; closing that input and waiting
        ' for xclip to exit makes sure the clipboard is set before the program starts.
        Using copy = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard") With {.UseShellExecute = False, .RedirectStandardInput = True})
            copy.StandardInput.Write(clipboard)
            copy.StandardInput.Close()
            copy.WaitForExit()
        End Using
        Using mail = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "LANNONOR_MAIL.exe") & """") With {.UseShellExecute = False})
            Try
                ' `xdotool search --sync` blocks until a visible window titled exactly
                ' LANNONOR_MAIL exists, and `timeout 60` bounds that wait; exit code 0 means the
                ' window showed in time.
                Using wait = Process.Start(New ProcessStartInfo("timeout", "60 xdotool search --sync --onlyvisible --name ^LANNONOR_MAIL$") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    wait.WaitForExit()
                    Assert.Equal(0, wait.ExitCode)
                End Using
                ' While its message is still open the program has not ended, so the mail must
                ' already be in the outbox.
                Assert.False(mail.HasExited)
                Dim sent = If(Directory.Exists(outbox), Directory.GetFiles(outbox).Select(Function(f) File.ReadAllText(f)).ToList(), New List(Of String))
                If clipboard = "" Then
                    Assert.Empty(sent)
                Else
                    ' Exactly one file is expected, ending with two line breaks followed by the
                    ' clipboard text.
                    Assert.EndsWith(vbCrLf & vbCrLf & clipboard, Assert.Single(sent))
                End If
                ' Enter goes to the focused message and answers it.
                Process.Start("xdotool", "key Return").WaitForExit()
                Assert.True(mail.WaitForExit(30000))
            Finally
                ' Kills the program when an assertion failed first, so the next case does not find
                ' it running.
                If Not mail.HasExited Then mail.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Presenteword takes the spaces out before commas and collapses repeated commas.</summary>
    <Fact>
    Public Sub PresentewordTidiesTheCommas()
        IMFOWORD.Obj_Document = New Microsoft.Office.Interop.Word.Application().Documents.Add()
        ' Traced: the two spaces, the non-breaking space and the tab before commas all go, ",,,"
        ' becomes one comma, the space after a comma stays, and ",e" gets no space added, giving
        ' "a, b, c, d,e".
        IMFOWORD.Obj_Document.Range().Text = "a  , b" & ChrW(160) & ", c,,, d" & vbTab & ",e"
        IMFOWORD.Presenteword()
        Assert.Equal("a, b, c, d,e", IMFOWORD.Obj_Document.Content.Text)
    End Sub
End Class
