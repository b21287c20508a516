Public Class frmTARIF
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Personalise.PersonnaliseComponent(Me)


    End Sub

#End Region
  
   
    Private Sub frmTARIF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error closes the recordset, shows frmErreur and then jumps to fin, so the remaining
        ' fields stay unfilled.
        On Error GoTo err_recup
        GoTo suite
err_recup:
        DnRech.Close()
        Dim monform2 As New frmErreur
        monform2.ShowDialog()
        monform2.Dispose()
        monform2.Close()
        Resume fin
suite:
        If num_ent > 0 Then

            '-----------------RB-----------------------
            vrequete = "select * from RBT where cle = " & num_ent
            DnRech = db.OpenRecordset(vrequete)

            If DnRech.EOF = False Then
                ' A Null field raises an error here.
                txt_type.Text = DnRech.Fields("type").Value
                txt_chevaux.Text = DnRech.Fields("chevaux").Value
                txt_T1.Text = DnRech.Fields("T1").Value
                txt_T1K.Text = DnRech.Fields("T1K").Value
                txt_T2.Text = DnRech.Fields("T2").Value
                txt_T2K.Text = DnRech.Fields("T2K").Value
                txt_T3.Text = DnRech.Fields("T3").Value
                txt_AJ.Text = DnRech.Fields("AJ").Value
            End If
            DnRech.Close()
        Else
            If MsgBox("Vous allez ajouter un nouveau barême", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' Type and power are editable only for a new scale. The designer keeps them locked
                ' otherwise.
                txt_type.Enabled = True
                txt_chevaux.Enabled = True
            Else
                ' Cancelling here runs the save handler, which asks the same question again.
                Call Cquitter_Click(Me, e)
            End If
        End If
fin:
    End Sub
    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click

        On Error GoTo err_recup
        GoTo suite
err_recup:
        ' The recordset is closed, which drops an edit or a new row left unsaved.
        DnRech.Close()
        Dim monform2 As New frmErreur
        monform2.ShowDialog()
        monform2.Dispose()
        monform2.Close()
        Resume fin

suite:
        ' A positive num_ent edits the RBT row whose cle matches it. Zero or less creates a new
        ' scale.
        If num_ent > 0 Then
            '------RB-------------
            vrequete = "select * from RBT where cle = " & num_ent
            DnRech = db.OpenRecordset(vrequete)

            ' If no row has that key, the user must confirm before a new row is added.
            If DnRech.EOF = False Then
                DnRech.Edit()
            Else

                If MsgBox("Vous allez ajouter un nouveau barême", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    DnRech.AddNew()

                Else
                    DnRech.Close()
                    Exit Sub
                End If

            End If

        Else

            If MsgBox("Vous allez ajouter un nouveau barême", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                txt_type.Enabled = True
                txt_chevaux.Enabled = True
            Else
                Exit Sub
            End If

            vrequete = "select * from RBT"
            DnRech = db.OpenRecordset(vrequete)
            DnRech.AddNew()
        End If

        DnRech.Fields("type").Value = txt_type.Text
        DnRech.Fields("chevaux").Value = txt_chevaux.Text
        ' CDbl reads the text with the current culture, so "0,5" gives 0.5 under a French locale.
        ' Empty or non-numeric text raises an error before Update, so nothing is written and the
        ' recordset is closed.
        zone_total = CDbl(txt_T1.Text)
        DnRech.Fields("T1").Value = zone_total
        zone_total = CDbl(txt_T1K.Text)
        DnRech.Fields("T1K").Value = zone_total
        zone_total = CDbl(txt_T2.Text)
        DnRech.Fields("T2").Value = zone_total
        zone_total = CDbl(txt_T2K.Text)
        DnRech.Fields("T2K").Value = zone_total
        zone_total = CDbl(txt_T3.Text)
        DnRech.Fields("T3").Value = zone_total
        zone_total = CDbl(txt_AJ.Text)
        DnRech.Fields("AJ").Value = zone_total
        DnRech.Update()
        DnRech.Close()
        ' Close, not Hide, ends the dialog: under Mono a hidden dialog leaves the other windows disabled.
        Me.Close()
fin:
    End Sub

End Class
