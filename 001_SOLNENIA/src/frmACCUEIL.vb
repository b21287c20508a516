' Home form of the application: it builds itself, applies Personalise settings and opens modal
' dialogs on demand, while Cquitter shuts everything down. Each handler jumps past an inline error
' block that shows frmErreur and resumes at the handler's end label, so a failure aborts only that
' action.
Option Strict On
Option Explicit On 
Partial Public Class frmACCUEIL
#Region "Definition des variables"

#End Region

    Public Sub New()
        MyBase.New()

        ' A failure in InitializeComponent or PersonnaliseComponent resumes at fin, so the
        ' remaining setup is skipped and the form is left partly built.
        On Error GoTo err_init_util
        GoTo sortie
err_init_util:
        Dim frm_err As New frmErreur
        frm_err.ShowDialog()
        frm_err.Dispose()
        frm_err.Close()
        Resume fin
sortie:
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Personalise.PersonnaliseComponent(Me)
fin:

    End Sub

    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click

        ' The shared db connection is closed here because End terminates the process right after,
        ' without raising further form events.
        db.Close()
        Me.Dispose()
        Me.Close()
        End
    End Sub
#Region "Affichage du Formulaire/Picture"
    Private Sub frmACCUEIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        On Error GoTo err_imp

sortie_imp:
        Exit Sub
err_imp:
        Dim frm_err As New frmErreur
        frm_err.Text = "Init Accueil"
        frm_err.ShowDialog()
        frm_err.Dispose()
        frm_err.Close()
        Resume sortie_imp

    End Sub

    Private Sub cmd_param_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo err_param
        GoTo sortie_param
err_param:
        Dim frm_err As New frmErreur
        frm_err.ShowDialog()
        frm_err.Dispose()
        frm_err.Close()
        Resume fin_param

sortie_param:
        Dim parametre As New couleurs
        parametre.ShowDialog()
        parametre.Dispose()
        parametre.Close()
fin_param:
    End Sub


    Private Sub cmd_factures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_factures.Click
        On Error GoTo err_facture
        GoTo sortie_facture
err_facture:
        Dim frm_err As New frmErreur
        frm_err.ShowDialog()
        frm_err.Dispose()
        frm_err.Close()
        Resume fin_facture

sortie_facture:
        ' The invoice form runs modally and is disposed as soon as the user closes it, so each
        ' click gets a fresh instance.
        Dim facture As New Form1

        facture.ShowDialog()
        facture.Dispose()
        facture.Close()
fin_facture:
    End Sub


    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

#End Region

End Class
