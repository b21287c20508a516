' Shows the RBT reimbursement scale in ListView1 and lets the user add, modify or delete its rows.
' TARIFS_Load rebuilds the columns and rows from the table, keeping each row's cle in the item
' Tag. The selection handlers copy that key into the shared num_ent. num_ent is 0 when frmTARIF
' opens for adding and holds the selected key when it opens for modifying. The list is reloaded
' after each add or modify, and after each delete attempt on a selection, and the handlers with On
' Error route failures to a frmErreur dialog.
Partial Public Class TARIFS

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une fonction d'initialisation après l'appel InitializeComponent()

        PersonnaliseComponent(Me)
    End Sub

#Region "Suivi d'un catalogue de tarifs"

    Private Sub TARIFS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo erreur
        Me.Text = "BAREME DES REMBOURSEMENTS"
        ' Clear drops both the columns and the items, so calls from the button handlers rebuild
        ' the grid without duplicating columns.
        ListView1.Clear()
        ' BeginUpdate suspends painting until EndUpdate, which both the normal path and the error
        ' path call.
        ListView1.BeginUpdate()
        ListView1.View = View.Details
        ListView1.LabelEdit = True
        ListView1.AllowColumnReorder = True
        ListView1.CheckBoxes = False
        ListView1.FullRowSelect = True
        ListView1.GridLines = True

        ' Each width is a base pixel count multiplied by JCV and converted by CInt; for example,
        ' with JCV at 1.5 the base 80 gives 120.
        ListView1.Columns.Add("TYPE VEHICULE", CInt(80 * JCV), HorizontalAlignment.Left)
        ListView1.Columns.Add("PUISSANCE", CInt(120 * JCV), HorizontalAlignment.Center)
        ListView1.Columns.Add("Tranche 1 jusqu'à", CInt(80 * JCV), HorizontalAlignment.Right)
        ListView1.Columns.Add("€ / Km TR 1", CInt(80 * JCV), HorizontalAlignment.Right)
        ListView1.Columns.Add("Tranche 2 jusqu'à", CInt(80 * JCV), HorizontalAlignment.Right)
        ListView1.Columns.Add("€ / Km TR 2", CInt(80 * JCV), HorizontalAlignment.Right)
        ListView1.Columns.Add("Complément Tr 2", CInt(80 * JCV), HorizontalAlignment.Right)
        ListView1.Columns.Add("€/Km supérieur à Tranche 2", CInt(120 * JCV), HorizontalAlignment.Right)

        ' Rows come grouped by type, with chevaux ascending within each group.
        vrequete = "select * from RBT order by type, chevaux"
        DnRech = db.OpenRecordset(vrequete)
        While Not DnRech.EOF = True
            Dim oListItem As New ListViewItem

            ' The Tag keeps cle, which no column shows, so the click, modify and delete handlers
            ' can find the record again.
            oListItem.Tag = DnRech.Fields.Item("cle").Value
            oListItem.Text = DnRech.Fields.Item("type").Value
            ' Sub-items must follow the order of the columns added above; the first column is
            ' filled by Text, not by a sub-item.
            oListItem.SubItems.Add(DnRech.Fields.Item("chevaux").Value)
            oListItem.SubItems.Add(DnRech.Fields.Item("T1K").Value)
            oListItem.SubItems.Add(DnRech.Fields.Item("T1").Value)
            oListItem.SubItems.Add(DnRech.Fields.Item("T2K").Value)
            oListItem.SubItems.Add(DnRech.Fields.Item("T2").Value)
            oListItem.SubItems.Add(DnRech.Fields.Item("AJ").Value)
            oListItem.SubItems.Add(DnRech.Fields.Item("T3").Value)
            ListView1.Items.Add(oListItem)

            DnRech.MoveNext()
        End While
        DnRech.Close()
        ListView1.EndUpdate()
fin:
        Exit Sub
' Any error closes the recordset, ends the list's update, shows frmErreur and then leaves the
' method through fin.
erreur:
        DnRech.Close()
        ListView1.EndUpdate()
        Dim dlg As New frmErreur()
        dlg.ShowDialog()
        dlg.Dispose()
        dlg.Close()
        Resume fin
    End Sub

    ''' <summary>
    ''' Only the first selected item counts, and only when it also has focus; otherwise num_ent
    ''' keeps its previous value.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error GoTo erreur
        If ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems(0).Focused Then
                num_ent = CInt(ListView1.SelectedItems(0).Tag)
            End If
        End If
fin:
        Exit Sub
erreur:
        Dim dlg As New frmErreur()
        dlg.ShowDialog()
        dlg.Dispose()
        dlg.Close()
        Resume fin
    End Sub

    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click
        ' Closing a modal form keeps this instance, so Load does not run again when it is shown again.
        ' Close, not Hide, ends the dialog: under Mono a hidden dialog leaves the other windows
        ' disabled.
        Me.Close()
    End Sub

    Private Sub ListView1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.TextChanged
    End Sub

    Private Sub btn_ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ajouter.Click
        On Error GoTo erreur
        Dim dlg As New frmTARIF
        ' num_ent is 0 here, unlike btn_modifier_Click, where it holds the selected key when
        ' frmTARIF opens.
        num_ent = 0
        dlg.ShowDialog()
        dlg.Dispose()
        dlg.Close()
        ' Reloading after the modal dialog closes shows any row it stored.
        Call TARIFS_Load(Me, e)
fin:
        Exit Sub
erreur:
        Dim dlge As New frmErreur()
        dlge.ShowDialog()
        dlge.Dispose()
        dlge.Close()
        Resume fin
    End Sub

    Private Sub btn_supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_supprimer.Click
        On Error GoTo erreur
        If ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems(0).Focused Then
                num_ent = CInt(ListView1.SelectedItems(0).Tag)
                vrequete = "select * from RBT WHERE cle = " & num_ent
                DnRech = db.OpenRecordset(vrequete)
                ' The delete runs only when the key still matches a row and the user answers Ok;
                ' Cancel leaves the row in place.
                If Not DnRech.EOF = True Then
                    If MsgBox("Vous allez supprimer une ligne de barême", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        DnRech.Delete()
                    End If
                End If
                DnRech.Close()

            End If
            ' This runs whenever something is selected, even if it was not focused or the user
            ' cancelled.
            num_ent = 0
            Call TARIFS_Load(Me, e)
        End If
fin:
        Exit Sub
erreur:
        Dim dlg As New frmErreur()
        dlg.ShowDialog()
        dlg.Dispose()
        dlg.Close()
        Resume fin
    End Sub

    Private Sub btn_modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_modifier.Click
        On Error GoTo erreur
        If ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems(0).Focused Then
                num_ent = CInt(ListView1.SelectedItems(0).Tag)
                Dim dlg As New frmTARIF
                dlg.ShowDialog()
                dlg.Dispose()
                dlg.Close()
            End If
        End If
        ' These steps run even with no selection, so each click that raises no error reloads the
        ' list.
        num_ent = 0
        Call TARIFS_Load(Me, e)
fin:
        Exit Sub
erreur:
        Dim dlge As New frmErreur()
        dlge.ShowDialog()
        dlge.Dispose()
        dlge.Close()
        Resume fin
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo erreur
        ' ListView1_Click sets num_ent first; btn_modifier_Click then repeats the same selection
        ' check before opening frmTARIF.
        Call ListView1_Click(Me, e)
        Call btn_modifier_Click(Me, e)
fin:
        Exit Sub
erreur:
        Dim dlge As New frmErreur()
        dlge.ShowDialog()
        dlge.Dispose()
        dlge.Close()
        Resume fin
    End Sub
#End Region
End Class
