Option Compare Text

Public Class frmErreur

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reads Err when loaded, so show it only inside an error handler, before Resume clears Err.
    ''' </summary>
    Private Sub frmErreur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_numero.Text = Err.Number
        txt_erreur.Text = Err.Description

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Close, not Hide, ends the dialog: under Mono a hidden dialog leaves the other windows disabled.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Stops the whole program, so the caller never resumes.
        Me.Hide()
        End
    End Sub
End Class
