' Sends the clipboard contents by mail through Word: on load it opens Word, pastes into a new
' document and calls SendMail, then quits Word and ends the program. Any error before the paste
' shows frmErreur; a failed paste or send reports that there is nothing to send. Both then resume
' at the cleanup label.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports LANNONOR_MAIL.IMFOWORD

Public Class Form1

    Public Shared Sub Main()
        Application.Run(Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call PersonnaliseComponent(Me)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo gestion_erreur
        Call Ouvertureword()
        Obj_Word.Visible = True
        Obj_Word.Documents.Add()
        Obj_Range = Obj_Word.ActiveDocument.Range()
        ' From here on, a failure in Paste or SendMail goes to the nothing-to-send message instead
        ' of the error dialog.
        On Error GoTo rien_a_envoyer
        Obj_Range.Paste()
        Obj_Word.ActiveDocument.SendMail()
        MsgBox("Veuillez cliquer sur ""oui"" lorsque votre e-mail sera parti", MsgBoxStyle.OkOnly)
recommencer:
        ' Cleanup ignores errors, so Word is still quit if closing the document fails.
        On Error Resume Next
        Obj_Word.ActiveDocument.Close()
        Fermetureword()
        Me.Cursor = Cursors.Arrow
        Me.Close()
        Me.Dispose()
        End
gestion_erreur:
        Dim gestion As New frmErreur
        gestion.ShowDialog()
        gestion.Dispose()
        gestion.Close()
        'puis tenter de reprendre
        Resume recommencer
rien_a_envoyer:
        MsgBox("Le programme d'envoi n'a rien trouvé à envoyer, recommencer l'opération s'il vous plaît", MsgBoxStyle.Critical)
        Resume recommencer
    End Sub
End Class
