' Computes a mileage allowance from a rate table and saves it for printing. On load, the distinct
' vehicle types in RBT fill cmb_type. Each choice then cascades: the type fills the horsepower
' list, and the horsepower row fills the band list. Calculate reads the row's three rates and
' applies a band formula using hard-coded kilometre limits for each type. Print recalculates,
' writes the result into the remboursements row with cle 3, and opens Editions. The handlers share
' the query, recordset, rate, add-on and result variables, so each one resets or reloads what it
' uses.
Option Explicit On 
Public Class Form1

    ''' <summary>Rates per km of the three bands of the chosen RBT row.</summary>
    Private taux1, taux2, taux3 As Double

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Runs after InitializeComponent so the controls it is given already exist.
        PersonnaliseComponent(Me)

        'Ajoutez une initialisation quelconque après l'appel à InitializeComponent()

    End Sub


    Private Sub txt_montant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_montant.TextChanged

        On Error GoTo L1
L0:
        Exit Sub
L1:
        Dim boxErr As New frmErreur()
        boxErr.ShowDialog()
        boxErr.Dispose()
        boxErr.Close()
        Resume L0

    End Sub


    ''' <summary>
    ''' Any error raised while loading the types jumps to L0. This includes setting index 0 when RBT
    ''' has no rows. The error box is shown, and Resume L2 ends the handler.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0
        GoTo L1
L0:
        Dim boxErr As New frmErreur()
        boxErr.ShowDialog()
        boxErr.Dispose()
        boxErr.Close()
        Resume L2

L1:
        cmb_type.Items.Clear()
        vrequete = "select DISTINCT type from RBT"
        DnRech = db.OpenRecordset(vrequete)
        While DnRech.EOF = False
            cmb_type.Items.Add(DnRech.Fields("type").Value)
            DnRech.MoveNext()
        End While

        DnRech.Close()

        ' Changing the selection changes the combo text, which runs cmb_type_TextChanged and fills
        ' the horsepower and band lists.
        cmb_type.SelectedIndex = 0
L2:
    End Sub


    Private Sub cmb_type_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_type.TextChanged

        cmb_chevaux.Items.Clear()

        ' Doubling single quotes keeps a value containing an apostrophe inside the SQL literal,
        ' and & "" turns a missing selection into an empty string.
        vrequete = "select DISTINCT chevaux  from RBT where type ='" & Replace(cmb_type.SelectedItem & "", "'", "''") & "'"
        DnRech = db.OpenRecordset(vrequete)
        While DnRech.EOF = False
            cmb_chevaux.Items.Add(DnRech.Fields("chevaux").Value)
            DnRech.MoveNext()
        End While

        DnRech.Close()

        cmb_chevaux.SelectedIndex = 0
        ' TextChanged only fires when the text differs, so a new type whose first horsepower
        ' matches the old one would raise no event. This call forces the band list to rebuild.
        ' When the event does fire, the list is built twice, with the same result.
        cmb_chevaux_TextChanged(Me, e)

    End Sub

    ''' <summary>
    ''' Builds the band labels from the thresholds T1K and T2K of each matching row, carrying T1K
    ''' and T2K forward as text to label the next band. The third band appears when the rate T3 is
    ''' positive. btn_calculer uses the list position as the band number, so positions 0, 1 and 2
    ''' line up only when T1K and T2K are both positive.
    ''' </summary>
    Private Sub cmb_chevaux_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_chevaux.TextChanged
        cmb_tranche.Items.Clear()
        vrequete = "select * from RBT where type ='" & Replace(cmb_type.SelectedItem & "", "'", "''") & "' and chevaux ='" & Replace(cmb_chevaux.SelectedItem & "", "'", "''") & "'"
        DnRech = db.OpenRecordset(vrequete)
        Dim t1k As String
        Dim t2k As String
        While DnRech.EOF = False
            If DnRech.Fields("T1K").Value > 0 Then
                cmb_tranche.Items.Add("de 0 à " & DnRech.Fields("T1K").Value)
                t1k = DnRech.Fields("T1K").Value
            End If
            If DnRech.Fields("T2K").Value > 0 Then
                cmb_tranche.Items.Add("de " & Format((Val(t1k) + 1), "#.###") & " jusqu'à " & DnRech.Fields("T2K").Value)
                t2k = DnRech.Fields("T2K").Value
            End If
            If DnRech.Fields("T3").Value > 0 Then
                cmb_tranche.Items.Add("Au dessus de " & Format(Val(t2k), "#.###"))
            End If
            DnRech.MoveNext()
        End While
        DnRech.Close()

        ' The shown amount no longer matches the new horsepower, so it is cleared.
        txt_montant.Text = ""

        cmb_tranche.SelectedIndex = 0
        cmb_tranche_TextChanged(Me, e)

    End Sub

    ''' <summary>
    ''' Globals are zeroed first, so any early exit leaves resul at 0, which btn_imprimer relies on.
    ''' A kilometre entry that Val reads as 0, including non-numeric text, stops the calculation.
    ''' </summary>
    Private Sub btn_calculer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calculer.Click
        taux1 = 0
        taux2 = 0
        taux3 = 0
        ajout = 0
        resul = 0
        Dim tranche As Short
        If cmb_type.SelectedIndex > -1 And cmb_chevaux.SelectedIndex > -1 And cmb_tranche.SelectedIndex > -1 Then
            If Val(txt_kms.Text) = 0 Then Exit Sub
            tranche = cmb_tranche.SelectedIndex
            vrequete = "select * from RBT where type = '" & Replace(cmb_type.SelectedItem & "", "'", "''") & "' and chevaux ='" & Replace(cmb_chevaux.SelectedItem & "", "'", "''") & "'"

            DnRech = db.OpenRecordset(vrequete)
            ' Only the first matching row supplies rates; with no row they stay 0.
            If DnRech.EOF = False Then
                taux1 = DnRech.Fields("T1").Value
                taux2 = DnRech.Fields("T2").Value
                taux3 = DnRech.Fields("T3").Value

            End If
            DnRech.Close()
            ' The type is chosen by list position, so car, moped and motorcycle follow the order
            ' the DISTINCT query returned. The limits below are fixed in code and do not come from
            ' T1K or T2K.
            Select Case cmb_type.SelectedIndex
                Case 0 ' voiture
                    Select Case tranche
                        Case 0 ' 0 à 5000
                            taux = taux1
                            ajout = 0
                            txt_montant.Text = ""
                            ' Above the band's top limit, a message is shown and the sub exits
                            ' with the amount blank and resul at 0.
                            If Val(txt_kms.Text) > 5000 Then MsgBox("Cette tranche s'applique aux kilométrages inférieurs à 5.001 kilomètres par an.") : Exit Sub
                        Case 1 ' 5001 à 20000
                            taux = taux2
                            ' Example: 12000 km with T1=0.5 and T2=0.3 gives ajout 1000 and resul
                            ' 3600 + 1000 = 4600, which is 5000 * 0.5 + 7000 * 0.3.
                            ajout = 5000 * (taux1 - taux2)
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) > 20000 Then MsgBox("Cette tranche s'applique aux kilométrages inférieurs à 20.000 kilomètres par an.") : ajout = 0 : Exit Sub
                            ' Below the band's lower limit, the message is shown but calculation
                            ' continues with ajout 0. For example, 3000 km at T2=0.3 gives 900.
                            If Val(txt_kms.Text) < 5001 Then MsgBox("Cette tranche s'applique aux kilométrages supérieurs à 5.001 kilomètres par an.") : ajout = 0
                        Case 2 ' au delà de 20000
                            taux = taux3
                            ajout = 5000 * taux1 + 15000 * taux2 - 20000 * taux3
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) < 20001 Then MsgBox("Cette tranche s'applique aux kilométrages supérieurs à 20.000 kilomètres par an.") : ajout = 0
                    End Select
                Case 1 ' cyclomoteur
                    Select Case tranche
                        Case 0 ' 0 à 3000
                            taux = taux1
                            ajout = 0
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) > 3000 Then MsgBox("Cette tranche s'applique aux kilométrages inférieurs à 3.001 kilomètres par an.") : Exit Sub
                        Case 1 ' 3001 à 6000
                            taux = taux2
                            ' Example: 4000 km with T1=0.4 and T2=0.2 gives ajout 600 and resul
                            ' 800 + 600 = 1400, which is 3000 * 0.4 + 1000 * 0.2.
                            ajout = 3000 * (taux1 - taux2)
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) < 3001 Then MsgBox("Cette tranche s'applique aux kilométrages supérieurs à 3.000 kilomètres par an.") : ajout = 0
                            If Val(txt_kms.Text) > 6000 Then MsgBox("Cette tranche s'applique aux kilométrages inférieurs à 6.000 kilomètres par an.") : ajout = 0 : Exit Sub
                        Case 2 ' au delà de 6000
                            taux = taux3
                            ajout = 3000 * taux1 + 3000 * taux2 - 6000 * taux3
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) < 6001 Then MsgBox("Cette tranche s'applique aux kilométrages supérieurs à 6.000 kilomètres par an.") : ajout = 0
                    End Select
                Case 2 ' motocyclette
                    Select Case tranche
                        Case 0 ' 0 à 2000
                            taux = taux1
                            ajout = 0
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) > 2000 Then MsgBox("Cette tranche s'applique aux kilométrages inférieurs à 2.001 kilomètres par an.") : txt_montant.Text = "" : Exit Sub
                        Case 1 ' 2001 à 5000
                            taux = taux2
                            ajout = 2000 * (taux1 - taux2)
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) < 2001 Then MsgBox("Cette tranche s'applique aux kilométrages supérieurs à 2.000 kilomètres par an.") : ajout = 0
                            If Val(txt_kms.Text) > 5000 Then MsgBox("Cette tranche s'applique aux kilométrages inférieurs à 5.000 kilomètres par an.") : ajout = 0 : Exit Sub
                        Case 2 ' au delà de 5000
                            taux = taux3
                            ' Same pattern as the other types, with limits of 2000 and 5000 km.
                            ajout = 2000 * taux1 + 3000 * taux2 - 5000 * taux3
                            txt_montant.Text = ""
                            If Val(txt_kms.Text) < 5001 Then MsgBox("Cette tranche s'applique aux kilométrages supérieurs à 5.000 kilomètres par an.") : ajout = 0

                    End Select
            End Select
            ' The whole distance is multiplied by the band rate, and ajout adds the lower bands'
            ' amount less their distance at the band rate, so only the distance within the band
            ' takes its rate. With 25000 km, T1=0.5, T2=0.3, T3=0.35: ajout = 2500 + 4500 - 7000
            ' = 0, so resul = 8750, which is 2500 + 4500 + 5000 * 0.35.
            resul = (Val(txt_kms.Text) * taux) + ajout
            ' The "F" format gives fixed-point text using the current culture's separator and
            ' default number of decimals.
            txt_montant.Text = Format(resul, "F")
        End If
    End Sub


    Private Sub btn_imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_imprimer.Click
        ' Recalculate first so the saved rate and amount match the current inputs. If that stops
        ' early, resul stays 0 and nothing is saved or printed.
        btn_calculer_Click(Me, e)
        ' A computed amount of exactly zero, for example from zero rates, is also not saved.
        If resul = 0 Then Exit Sub

        ' A single row with key 3 is reused: it is edited when present and added otherwise, so
        ' each print overwrites the previous data.
        vrequete = "select * from remboursements where cle = " & 3
        DnRech = db.OpenRecordset(vrequete)
        If DnRech.EOF Then
            DnRech.AddNew()
        Else
            DnRech.Edit()
        End If

        ' Combos are stored as their displayed text rather than their indices, and kilometres go
        ' through Val, so trailing non-numeric characters are dropped.
        DnRech.Fields("date").Value = DateTimePicker1.Value
        DnRech.Fields("type").Value = cmb_type.GetItemText(cmb_type.SelectedItem)
        DnRech.Fields("chevaux").Value = cmb_chevaux.GetItemText(cmb_chevaux.SelectedItem)
        DnRech.Fields("tranche").Value = cmb_tranche.GetItemText(cmb_tranche.SelectedItem)
        DnRech.Fields("taux").Value = taux
        DnRech.Fields("nom").Value = txt_nom.Text
        DnRech.Fields("vehicule").Value = txt_marque.Text
        DnRech.Fields("affaire").Value = txt_affaire.Text
        DnRech.Fields("kms").Value = Val(txt_kms.Text)
        DnRech.Fields("ajout").Value = ajout
        DnRech.Fields("montant").Value = resul
        DnRech.Fields("edite").Value = CShort(7) 'déplacements
        DnRech.Update()

        DnRech.Close()


        ' The wait cursor stays on while the modal Editions dialog is open and is restored once it
        ' returns.
        Me.Cursor = Cursors.WaitCursor
        Dim boxEditions As New Editions()
        boxEditions.ShowDialog()
        boxEditions.Dispose()
        boxEditions.Close()
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub btn_effacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_effacer.Click
        txt_nom.Text = ""
        txt_kms.Text = ""
        txt_affaire.Text = ""
        txt_montant.Text = ""
        txt_marque.Text = ""
        ' If the type is already at index 0, no TextChanged fires, and the horsepower and band
        ' choices keep their current values.
        cmb_type.SelectedIndex = 0


    End Sub

    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click
        ' Closing a modal form does not dispose it, so the entered values remain until the caller
        ' disposes it. Close, not Hide, ends the dialog: under Mono a hidden dialog leaves the other
        ' windows disabled.
        Me.Close()

    End Sub


    ''' <summary>
    ''' Clearing the amount on any kilometre edit keeps a stale result from being shown beside new
    ''' input.
    ''' </summary>
    Private Sub txt_kms_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_kms.TextChanged
        txt_montant.Text = ""
    End Sub

    ''' <summary>
    ''' Same for a band change; printing recalculates anyway.
    ''' </summary>
    Private Sub cmb_tranche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_tranche.TextChanged
        txt_montant.Text = ""
    End Sub

End Class
