' Serves as the application's start-up menu. Main runs it through My.Forms, and each button opens
' another form modally (TARIFS, couleurs or Form1) and disposes it once the user closes it. Every
' handler routes errors through On Error to a modal frmErreur and resumes at sortie, so a failure
' is reported instead of ending the program. Cquitter closes db and ends the whole process.
Option Strict Off
Option Explicit On 

Imports System.Math
Imports System.Data.OleDb

Public Class frmACCUEIL
    Inherits System.Windows.Forms.Form


    'UPGRADE_NOTE: Main() a été mis à niveau vers frmACCUEIL.Main. Cliquez ici pour en savoir plus.
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(My.Forms.frmACCUEIL)
    End Sub

    Public Sub New()
        MyBase.New()

        ' An error in InitializeComponent or PersonnaliseComponent shows frmErreur and still
        ' returns the form, possibly only partly set up.
        On Error GoTo erreur

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        PersonnaliseComponent(Me)
        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        GoTo sortie
erreur:
        If Err.Number <> 0 Then
            Dim fr As New frmErreur
            fr.ShowDialog()
            fr.Dispose()
            fr.Close()
        End If
        Resume sortie
sortie:
    End Sub

    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click
        ' db is closed before End, which stops the process at once without running further form
        ' events.
        db.Close()
        Dispose()
        Close()
        End
    End Sub

    Private Sub frmACCUEIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo erreur
sortie:
        Exit Sub

erreur:
        If Err.Number <> 0 Then
            Dim fr As New frmErreur
            fr.Text = "Init Accueil"
            fr.ShowDialog()
            fr.Dispose()
            fr.Close()
        End If
        Resume sortie

    End Sub


    Private Sub cmd_tarifs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_tarifs.Click
        On Error GoTo erreur
        Dim tf As TARIFS
        tf = New TARIFS
        ' The shared trait is cleared before every opening of TARIFS, but not before the other two
        ' forms.
        trait = ""
        tf.ShowDialog()
        ' ShowDialog blocks until the dialog closes, so Dispose runs only after the user leaves
        ' TARIFS. The couleurs and Form1 handlers follow the same pattern.
        tf.Dispose()
        tf.Close()
        GoTo sortie
erreur:
        If Err.Number <> 0 Then
            Dim fr As New frmErreur
            fr.ShowDialog()
            fr.Dispose()
            fr.Close()
        End If
        Resume sortie

sortie:
    End Sub

    Private Sub cmd_param_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_param.Click
        On Error GoTo erreur
        Dim fp As couleurs
        fp = New couleurs
        fp.ShowDialog()
        fp.Dispose()
        fp.Close()
        GoTo sortie

erreur:
        If Err.Number <> 0 Then
            Dim fr As New frmErreur
            fr.ShowDialog()
            fr.Dispose()
            fr.Close()
        End If
        Resume sortie

sortie:
    End Sub

    Private Sub cmd_factures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_factures.Click

        On Error GoTo erreur
        Dim form1 As Form1
        form1 = New Form1
        form1.ShowDialog()
        form1.Dispose()
        form1.Close()
        GoTo sortie
erreur:
        If Err.Number <> 0 Then
            Dim fr As New frmErreur
            fr.ShowDialog()
            fr.Dispose()
            fr.Close()
        End If
        Resume sortie
sortie:
    End Sub


    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
