Imports Xunit
Imports SOLNENIA


Public Class SolneniaTests

    ''' <summary>From the home window, Calculer gives the payment, or says what is missing.</summary>
    <Fact>
    Public Sub HomeOpensTheScheduleThatCalculatesThePayment()
        ' The payment is copied out of the answer and checked once all windows are closed.
        Dim payment As String = Nothing
        Using home As New frmACCUEIL
            home.Show()
            ' Showing the home window opens the database and applies the form colour read at
            ' start.
            Assert.NotNull(IMMO01.db)
            Assert.Equal(IMMO01.c_Form, home.BackColor)
            Ui.Answer(Of Form1)(
                Sub(f)
                    ' Each message box is registered before the click that shows it, since the
                    ' click blocks until the box is answered.
                    Ui.AnswerMsgBox()
                    f.btn_calculer.PerformClick()
                    f.txt_montant.Text = "10000"
                    Ui.AnswerMsgBox()
                    f.btn_calculer.PerformClick()
                    f.txt_mois.Text = "12"
                    Ui.AnswerMsgBox()
                    f.btn_calculer.PerformClick()
                    Assert.Equal({"Veuillez préciser le montant du prêt. ",
                                  "Veuillez préciser la durée du prêt en années ou en mois. ",
                                  "Pas de prêt à 0 % ! veuillez préciser un taux."}, Ui.Messages)
                    f.txt_interet.Text = "6"
                    ' Expected payment 860.66: 10000 at 6 % a year is 0.5 % a month, and 10000 ×
                    ' 0.005 / (1 − 1.005^−12) ≈ 860.66.
                    f.btn_calculer.PerformClick()
                    payment = f.txt_mensualite.Text
                    ' Once the duration is emptied, it is missing again.
                    f.txt_mois.Text = ""
                    Ui.AnswerMsgBox()
                    f.btn_calculer.PerformClick()
                    Assert.Equal("Veuillez préciser la durée du prêt en années ou en mois. ", Ui.Messages.Last())
                    f.Close()
                End Sub)
            home.cmd_factures.PerformClick()
        End Using
        Ui.Done()
        ' Format with "F" follows the current culture's decimal mark, as the text in
        ' txt_mensualite does.
        Assert.Equal(Format(860.66, "F"), payment)
    End Sub

    ''' <summary>Each way of writing the rate and the duration, and each period.</summary>
    <Fact>
    Public Sub RatesDurationsAndPeriodsGiveTheirPayment()
        Using f As New Form1
            f.Show()
            ' Each call resets the amount and the rate, but keeps the duration and the period
            ' chosen before it.
            Dim pay = Function(given As String) As String
                          f.txt_montant.Text = "10000"
                          f.txt_interet.Text = given
                          f.btn_calculer.PerformClick()
                          Return f.txt_mensualite.Text
                      End Function
            f.txt_mois.Text = "12"
            ' Each spelling is expected to be read as 6 %.
            For Each given In {"6", "6.0", "6,0", "6/100", "0.06"}
                Assert.Equal(Format(860.66, "F"), pay(given))
            Next
            f.Ran.Checked = True
            ' Switching to years empties the months field.
            Assert.Equal("", f.txt_mois.Text)
            f.txt_an.Text = "1"
            Assert.Equal(Format(860.66, "F"), pay("6"))
            f.Rtrim.PerformClick()
            ' Quarterly: 1.5 % over four quarters gives 150 / (1 − 1.015^−4) ≈ 2594.45.
            Assert.Equal(Format(2594.45, "F"), pay("6"))
            f.Rannu.PerformClick()
            ' Yearly over one year: a single payment of 10000 × 1.06 = 10600.
            Assert.Equal(Format(10600, "F"), pay("6"))
            ' A malformed rate gives a payment of 0 rather than a message.
            Assert.Equal(Format(0, "F"), pay("6/"))
        End Using
    End Sub

    ''' <summary>Effacer empties the fields; amount and durations take digits, the rate a decimal.</summary>
    <Fact>
    Public Sub EffacerAndTheKeyFilters()
        Using f As New Form1
            f.Show()
            ' Keeps raises KeyPress and reports whether the handler left Handled false. Amount,
            ' months and years take digits and backspace; the rate also takes "," and ".".
            Assert.True(Ui.Keeps(f.txt_montant, "7"c))
            Assert.False(Ui.Keeps(f.txt_montant, "a"c))
            Assert.False(Ui.Keeps(f.txt_mois, "."c))
            Assert.True(Ui.Keeps(f.txt_mois, ChrW(8)))
            Assert.False(Ui.Keeps(f.txt_an, "-"c))
            Assert.True(Ui.Keeps(f.txt_interet, "5"c))
            Assert.True(Ui.Keeps(f.txt_interet, ","c))
            Assert.True(Ui.Keeps(f.txt_interet, "."c))
            Assert.False(Ui.Keeps(f.txt_interet, "%"c))
            f.txt_montant.Text = "10000"
            f.txt_interet.Text = "6"
            f.Ran.Checked = True
            f.txt_an.Text = "2"
            f.Rannu.PerformClick()
            ' Effacer runs with the years and yearly choices set, so the checks below show it
            ' resets both.
            f.btn_effacer.PerformClick()
            Assert.Equal({"", "", "", ""}, {f.txt_montant.Text, f.txt_interet.Text, f.txt_an.Text, f.txt_mois.Text})
            Assert.True(f.Rmois.Checked)
            Assert.False(f.txt_an.Enabled)
            ' Effacer also brings back the monthly payment.
            f.txt_montant.Text = "10000"
            f.txt_interet.Text = "6"
            f.txt_mois.Text = "12"
            ' With months and the monthly period restored, the payment is 860.66 again, not the
            ' yearly 10600.
            f.btn_calculer.PerformClick()
            Assert.Equal(Format(860.66, "F"), f.txt_mensualite.Text)
        End Using
    End Sub

    ''' <summary>Imprimer writes one amortissements row a payment and Editions shows them.</summary>
    <Fact>
    Public Sub ImprimerWritesTheScheduleThatEditionsShows()
        ' -1 stays if Editions never shows.
        Dim shown = -1
        Using home As New frmACCUEIL
            home.Show()
            Ui.Answer(Of Form1)(
                Sub(f)
                    ' Nothing has been calculated yet; this click is expected to show neither a
                    ' message nor Editions, since nothing is registered to answer them.
                    f.btn_imprimer.PerformClick()
                    ' The schedule starts from 31 January 2027: the first payment falls on 28
                    ' February, and later ones keep day 28.
                    f.DateTimePicker1.Value = New Date(2027, 1, 31)
                    f.txt_montant.Text = "10000"
                    f.txt_interet.Text = "6"
                    f.txt_mois.Text = "12"
                    f.btn_calculer.PerformClick()
                    Ui.Answer(Of Editions)(
                        Sub(e)
                            shown = DirectCast(e.Etat.Controls("amortissements"), DataGridView).Rows.Count
                            e.Cquitter.PerformClick()
                            Assert.True(e.IsDisposed)
                        End Sub)
                    f.btn_imprimer.PerformClick()
                    ' Once the fields are emptied, the calculation stops at its message and nothing
                    ' is printed.
                    f.btn_effacer.PerformClick()
                    Ui.AnswerMsgBox()
                    ' This Editions answer never fires, because the calculation stops at its
                    ' message; Done(1) below counts it.
                    Ui.Answer(Of Editions)(Sub(e) e.Cquitter.PerformClick())
                    f.btn_imprimer.PerformClick()
                    Assert.Equal({"Veuillez préciser le montant du prêt. "}, Ui.Messages)
                    f.Close()
                End Sub)
            home.cmd_factures.PerformClick()
        End Using
        Ui.Done(1)
        Assert.Equal(12, shown)
        Dim rows = Db.Rows("SELECT * FROM amortissements ORDER BY echeance").Rows
        Assert.Equal(12, rows.Count)
        ' First row: interest 10000 × 0.005 = 50, repaid 860.66 − 50 = 810.66, balance 10000 −
        ' 810.66 = 9189.34.
        Assert.Equal({10000.0, 860.66, 6, 12, 10000, 50, 810.66, 9189.34},
                     {"capital-initial", "mensualite", "taux", "duree", "capital", "interet", "rembourse", "solde"}.Select(Function(c) Math.Round(CDbl(rows(0)(c)), 2)))
        Assert.Equal("Mensuelle", rows(0)("periode"))
        Assert.Equal(New Date(2027, 2, 28), CDate(rows(0)("echeance")).Date)
        Assert.Equal(New Date(2028, 1, 28), CDate(rows(11)("echeance")).Date)
        ' cle holds each payment's year.
        Assert.Equal({2027L, 2028L}, {rows(0)("cle"), rows(11)("cle")})
        ' The last payment brings the balance down to zero once rounded.
        Assert.Equal(0, Math.Round(CDbl(rows(11)("solde")), 2))
    End Sub
End Class
