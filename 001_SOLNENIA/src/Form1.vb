''' <summary>
''' Computes the fixed payment of a loan from its amount, duration and annual rate, and prints the
''' loan's amortisation schedule. The period buttons set periode, the number of payments per year.
''' The Calculate handler turns the duration boxes into a count of payments and keeps the amount,
''' rate, count and payment in form fields. The Print handler reruns that calculation, rewrites the
''' amortissements table from those fields, then shows the Editions form. Editing a duration box, or
''' switching the duration unit or the period, resets the displayed payment to 0.00.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        Personalise.PersonnaliseComponent(Me)
        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()

    End Sub

    ''' <summary>
    ''' Number of payments, not years or months; as a Short, a fractional result is rounded when
    ''' assigned.
    ''' </summary>
    Private Edurée As Short
    ''' <summary>
    ''' Payments per year (12, 4 or 1); it is used both to convert the duration and to divide the
    ''' annual rate.
    ''' </summary>
    Private periode As Integer
    ''' <summary>
    ''' Results of the last calculation, which the print routine reads to build the schedule.
    ''' </summary>
    Dim Rmon_fin, Rtaux, Rmen, Rduree, Rperiode As Double

    Private Sub txt_montant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo L1
L0:     Exit Sub
L1:     Dim msg As New frmErreur
        msg.ShowDialog()
        msg.Dispose()
        msg.Close()
        Resume L0
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Control jumps straight to the defaults at L1; the error dialog at L0 runs only if
        ' setting them fails, and then resumes at the end.
        On Error GoTo L0
        GoTo L1
L0:
        Dim msg As New frmErreur
        msg.ShowDialog()
        msg.Dispose()
        msg.Close()
        Resume L2
L1:
        ' Defaults to entering the duration in months with monthly payments, so the year box
        ' starts disabled.
        Rmois.Checked = True
        txt_an.Enabled = False
        Rmens.Checked = True
        periode = 12
L2: End Sub

    Private Sub txt_mois_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_mois.Enter
        With txt_mois
            Mselect(.Text)
        End With
        ' A shown payment would no longer match once the duration is edited, so it is reset to
        ' 0.00.
        txt_mensualite.Text = Format(0, "F")
    End Sub


    Private Sub txt_mois_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_mois.TextChanged
        txt_mensualite.Text = Format(0, "F")
    End Sub

    Private Sub txt_an_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_an.Enter
        With txt_an
            Mselect(.Text)
        End With
        txt_mensualite.Text = Format(0, "F")
    End Sub

    Private Sub txt_an_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_an.TextChanged
        txt_mensualite.Text = Format(0, "F")
    End Sub

    Public Sub btn_calculer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_calculer.Click

        ' Val reads only the leading number, so text without one counts as zero and stops the
        ' calculation.
        If Val(txt_montant.Text) = 0 Then
            MsgBox("Veuillez préciser le montant du prêt. ")
            Exit Sub
        End If

        ' The duration is read from the boxes at each calculation, so an emptied one is missing.
        Edurée = 0
        ' Years are scaled to payments per year, e.g. 3 years at a quarterly period gives 12
        ' payments.
        If Val(txt_an.Text) > 0 Then
            Select Case periode
                Case 1
                    Edurée = Val(txt_an.Text)
                Case 4
                    Edurée = Val(txt_an.Text) * 4
                Case 12
                    Edurée = Val(txt_an.Text) * 12
            End Select
        End If

        ' A month value, being tested after the year value, overrides it. Division can leave a
        ' fraction: 30 months at an annual period gives 2.5, which the Short rounds to 2.
        If Val(txt_mois.Text) > 0 Then
            Select Case periode
                Case 1
                    Edurée = Val(txt_mois.Text) / 12
                Case 4
                    Edurée = Val(txt_mois.Text) / 3
                Case 12
                    Edurée = Val(txt_mois.Text)
            End Select
        End If

        If Edurée = 0 Then
            MsgBox("Veuillez préciser la durée du prêt en années ou en mois. ")
            Exit Sub
        End If

        ' An empty rate box skips the calculation and shows the zero-rate message instead.
        If txt_interet.Text <> "" Then
            Dim tauxannuel, tauxperiodique As Double

            ' A rate written as "a/b" becomes a / b * 100; e.g. "3/4" gives 75, and a trailing
            ' slash gives 0.
            vlong = InStr(txt_interet.Text, "/")
            If vlong > 0 Then
                tauxannuel = CType(Microsoft.VisualBasic.Left(txt_interet.Text, vlong - 1), Double)
                If vlong < Len(txt_interet.Text) Then
                    tauxperiodique = CType(Mid(txt_interet.Text, vlong + 1, Len(txt_interet.Text) - vlong), Double)
                    tauxannuel = tauxannuel / tauxperiodique * 100
                Else
                    tauxannuel = 0
                End If
            Else
                Dim var As String

                If txt_interet.Text = "" Then
                    Exit Sub
                End If

                var = txt_interet.Text
                ' A '.' is looked for first, then a ','; the separator found is replaced with
                ' virgule before conversion.
                vlong = InStr(txt_interet.Text, ".")
                If vlong = 0 Then
                    vlong = InStr(txt_interet.Text, ",")
                End If
                If vlong > 0 Then
                    Mid(var, vlong, 1) = virgule
                End If
                tauxannuel = CType(var, Double)
            End If

            'conversion des données
            Rmon_fin = txt_montant.Text


            '************************************
            '******* Def variables
            Rduree = Edurée
            Rtaux = tauxannuel

            ' Only values above 1 are read as percentages, so "5" becomes 0.05, while "0.8" is
            ' kept as 0.8 and used as an 80% annual rate.
            If Rtaux > 1 Then Rtaux = Rtaux / 100

            ' Pmt gets the periodic rate and the payment count; e.g. 10000 over 12 monthly
            ' payments at 6% uses 0.005 and yields -860.66.
            If Rmon_fin > 0 And Rtaux <> 0 And Rduree > 0 Then

                ' Calcul de l'échéance à terme échu
                Rmen = Pmt(Rtaux / periode, Edurée, Rmon_fin)
            Else
                Rmen = 0
            End If
            ' Pmt returns a negative value for a positive principal, so the sign is flipped for
            ' display and for the schedule.
            Rmen = -Rmen
            txt_mensualite.Text = Format(Rmen, "F")
            '*****************************************
        Else
            MsgBox("Pas de prêt à 0 % ! veuillez préciser un taux.", MsgBoxStyle.OKOnly)
        End If

    End Sub

    Private Sub btn_imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_imprimer.Click
        ' Printing needs an earlier calculation with a non-zero payment. The calculation is then
        ' run again so the schedule uses the values now in the boxes; when it stops at a message,
        ' the payment stays 0 and nothing is printed.
        If Rmon_fin = 0 Or Rmen = 0 Then Exit Sub
        Rmen = 0
        btn_calculer_Click(Me, e)
        If Rmen = 0 Then Exit Sub

        'Vider la base 
        vrequete = "select * from amortissements"
        ' Every existing row of the table is deleted before the new schedule is written.
        DnRech = db.OpenRecordset(vrequete)
        While Not DnRech.EOF
            DnRech.Delete()
            DnRech.MoveNext()
        End While


        Dim monfin As Editions
        Dim Dmon_fin As Decimal
        Dmon_fin = CType(Rmon_fin, Decimal)
        Dim dateprev As Date
        dateprev = DateTimePicker1.Value
        ' One row per payment. The balance carried in Dmon_fin falls by the principal part of each
        ' payment.
        For i = 1 To (Rduree)
            DnRech.AddNew()
            DnRech.Fields("capital-initial").Value = Rmon_fin
            DnRech.Fields("mensualite").Value = Rmen
            DnRech.Fields("taux").Value = Rtaux * 100
            DnRech.Fields("duree").Value = Rduree
            Dim echte As Integer
            Select Case periode
                Case 1
                    DnRech.Fields("periode").Value = "Annuelle"
                    echte = 12
                Case 4
                    DnRech.Fields("periode").Value = "Trimestrielle"
                    echte = 3
                Case 12
                    DnRech.Fields("periode").Value = "Mensuelle"
                    echte = 1
            End Select

            DnRech.Fields("capital").Value = Dmon_fin
            DnRech.Fields("mensualite").Value = Rmen
            ' Each due date is one period after the previous one, so the first falls one period
            ' after the picked date.
            dateprev = DateAdd(DateInterval.Month, echte, dateprev)
            DnRech.Fields("echeance").Value = dateprev
            DnRech.Fields("cle").Value = Format(dateprev, "yyyy")
            Dim interet As Decimal
            Dim rembourse As Decimal
            Dim Ssolde As Decimal
            ' Interest is the remaining balance times the periodic rate; for the 10000 example,
            ' the first row has 50 interest, 810.66 repaid and a 9189.34 balance.
            interet = CType(Dmon_fin * Rtaux / periode, Decimal)
            DnRech.Fields("interet").Value = interet
            rembourse = Rmen - interet
            DnRech.Fields("rembourse").Value = Rmen - interet
            Ssolde = Decimal.Subtract(Dmon_fin, rembourse)
            DnRech.Fields("solde").Value = Ssolde
            Dmon_fin = Ssolde
            DnRech.Update()
        Next
        DnRech.Close()
        ' The wait cursor is shown while the report form loads and is restored when that dialog
        ' closes.
        Me.Cursor = Cursors.WaitCursor
        monfin = New Editions
        monfin.ShowDialog()
        monfin.Dispose()
        monfin.Close()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub btn_effacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_effacer.Click
        txt_an.Text = ""
        txt_mois.Text = ""
        txt_interet.Text = ""
        txt_montant.Text = ""
        Rmois.Checked = True
        Rmens.Checked = True
        ' Setting Checked raises no Click: the monthly period and its label are set here.
        Rmens_Click(Rmens, e)
    End Sub

    Private Sub Cquitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cquitter.Click
        ' The database is closed before the form is released, and End then stops the whole
        ' application.
        db.Close()
        Me.Dispose()
        Me.Close()
        End
    End Sub

    Private Sub Ran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ran.CheckedChanged
        ' Choosing years empties and disables the month box, so only one duration is entered at a
        ' time.
        If Ran.Checked Then
            txt_an.Enabled = True
            txt_mois.Enabled = False
            txt_mois.Text = ""
        End If
        txt_mensualite.Text = Format(0, "F")
    End Sub

    Private Sub Rmois_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rmois.CheckedChanged
        If Rmois.Checked Then
            txt_an.Enabled = False
            txt_an.Text = ""
            txt_mois.Enabled = True
        End If
        txt_mensualite.Text = Format(0, "F")
    End Sub

    Private Sub Rmens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rmens.Click
        ' Click also fires when the button is already checked; the check guards against setting
        ' the period for a button that is off.
        If Rmens.Checked Then
            periode = 12
            txt_mensualite.Text = Format(0, "F")
            lbl_mens.Text = "Mensualité Calculée"
        End If
    End Sub

    Private Sub Rtrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rtrim.Click
        If Rtrim.Checked Then
            periode = 4
            txt_mensualite.Text = Format(0, "F")
            lbl_mens.Text = "Trimestrialité Calculée"
        End If
    End Sub

    Private Sub Rannu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rannu.Click
        If Rannu.Checked Then
            periode = 1
            txt_mensualite.Text = Format(0, "F")
            lbl_mens.Text = "Annuité Calculée"
        End If
    End Sub

    Private Sub txt_interet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_interet.KeyPress
        Dim i As Short
        i = Asc(e.KeyChar)
        ' The helper may set the code to 0, and a zero code discards the keystroke.
        Mnumdec(i)
        If i = 0 Then e.Handled = True
    End Sub

    Private Sub txt_montant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_montant.KeyPress
        Dim i As Short
        i = Asc(e.KeyChar)
        Mnum(i)
        If i = 0 Then e.Handled = True
    End Sub

    Private Sub txt_mois_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_mois.KeyPress
        Dim i As Short
        i = Asc(e.KeyChar)
        Mnum(i)
        If i = 0 Then e.Handled = True
    End Sub

    Private Sub txt_an_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_an.KeyPress
        Dim i As Short
        i = Asc(e.KeyChar)
        Mnum(i)
        If i = 0 Then e.Handled = True
    End Sub
End Class
