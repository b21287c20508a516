Imports System.Reflection
Imports Xunit
Imports IXBENEX

''' <summary>
''' Drives the IXBENEX windows, from the home window or on their own, against the rembours.mdb that
''' Db prepares. Each window or message box the code will open gets its answer through Ui before the
''' click that opens it. Every test first resets RBT, most of them to the three scales of Db.Scales.
''' Results are read back from the controls and from the database once each test has called Ui.Done.
''' </summary>
Public Class IxbenexTests

    ''' <summary>The home window is styled and its three buttons open their screens.</summary>
    <Fact>
    Public Sub HomeOpensItsScreens()
        Db.Scales()
        Using home As New frmACCUEIL
            home.Show()
            ' Showing the home window opens the database and sets the form colour.
            Assert.NotNull(IMMO01.db)
            Assert.Equal(IMMO01.c_Form, home.BackColor)
            Ui.Answer(Of TARIFS)(Sub(f) f.Cquitter.PerformClick())
            home.cmd_tarifs.PerformClick()
            Ui.Answer(Of couleurs)(Sub(f) f.Button2.PerformClick())
            home.cmd_param.PerformClick()
            Ui.Answer(Of Form1)(Sub(f) f.Cquitter.PerformClick())
            home.cmd_factures.PerformClick()
        End Using
        Ui.Done()
    End Sub

    ''' <summary>BAREMES adds, changes (button and double-click) and deletes rate scales.</summary>
    <Fact>
    Public Sub BaremesAddsChangesAndDeletesScales()
        ' RBT starts empty, so the first item of the list is always the scale this test adds.
        Db.Run("DELETE FROM RBT")
        Dim listed As New List(Of String)
        Using home As New frmACCUEIL
            home.Show()
            Ui.Answer(Of TARIFS)(
                Sub(list)
                    Ui.AnswerMsgBox()
                    Ui.Answer(Of frmTARIF)(Sub(f) Fill(f, "voiture", "5", "0.5"))
                    list.btn_ajouter.PerformClick()
                    ' Items(0) is read after each step, giving the text of its sub-items as built
                    ' by Row.
                    listed.Add(Row(list))
                    Choose(list)
                    ' With no type given, Fill changes only T1, leaving the scale's other fields
                    ' as they were loaded.
                    Ui.Answer(Of frmTARIF)(Sub(f) Fill(f, Nothing, Nothing, "0.6"))
                    list.btn_modifier.PerformClick()
                    listed.Add(Row(list))
                    Choose(list)
                    Ui.Answer(Of frmTARIF)(Sub(f) Fill(f, Nothing, Nothing, "0.7"))
                    ' A double-click must open the same editor as Modifier, so the third entry
                    ' expects 0.7.
                    Ui.Raise(list.ListView1, "OnDoubleClick", EventArgs.Empty)
                    listed.Add(Row(list))
                    Choose(list)
                    ' A cancelled delete keeps the row, so the fourth entry repeats the third, and
                    ' only the confirmed delete empties the list.
                    Ui.AnswerMsgBox(DialogResult.Cancel)
                    list.btn_supprimer.PerformClick()
                    listed.Add(Row(list))
                    Choose(list)
                    Ui.AnswerMsgBox(DialogResult.OK)
                    list.btn_supprimer.PerformClick()
                    listed.Add(list.ListView1.Items.Count.ToString())
                    list.Cquitter.PerformClick()
                End Sub)
            home.cmd_tarifs.PerformClick()
        End Using
        Ui.Done()
        Assert.Equal({"voiture 5 5000 0.5 20000 0.3 1000 0.35", "voiture 5 5000 0.6 20000 0.3 1000 0.35",
                      "voiture 5 5000 0.7 20000 0.3 1000 0.35", "voiture 5 5000 0.7 20000 0.3 1000 0.35", "0"}, listed)
        Assert.Equal(0, Db.Rows("SELECT * FROM RBT").Rows.Count)
    End Sub

    ''' <summary>frmTARIF refuses a rate that is not a number, shows frmErreur and writes nothing.</summary>
    <Fact>
    Public Sub ScaleWithATextRateIsRefused()
        Db.Run("DELETE FROM RBT")
        Using list As New TARIFS
            list.Show()
            Ui.AnswerMsgBox()
            Ui.Answer(Of frmTARIF)(
                Sub(f)
                    ' Set before Fill, since saving a text rate is what opens frmErreur.
                    Ui.Answer(Of frmErreur)(Sub(e) e.Button1.PerformClick())
                    Fill(f, "voiture", "5", "abc")
                    ' The refused form stays open after Cquitter, so the test closes it itself to
                    ' let the click return.
                    Assert.True(f.Visible)
                    f.Close()
                End Sub)
            list.btn_ajouter.PerformClick()
            Assert.Equal(0, list.ListView1.Items.Count)
        End Using
        Ui.Done()
        Assert.Equal(0, Db.Rows("SELECT * FROM RBT").Rows.Count)
    End Sub

    ''' <summary>A row that BAREMES can't read shows frmErreur, and the list is drawn again.</summary>
    <Fact>
    Public Sub AnUnreadableScaleLeavesTheListDrawn()
        Db.Scales()
        ' A NULL type is the row that the list can't read.
        Db.Run("INSERT INTO RBT (type) VALUES (NULL)")
        ' Set before TARIFS is created, because the error is shown while Show loads the list.
        Ui.Answer(Of frmErreur)(Sub(e) e.Button1.PerformClick())
        Using list As New TARIFS
            list.Show()
            ' Reads the ListView's private updating flag, so the list must not be left in the
            ' middle of an update by the error.
            Assert.False(CBool(GetType(ListView).GetField("updating", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list.ListView1)))
            Assert.True(IMMO01.DnRech.EOF)
        End Using
        Ui.Done()
    End Sub

    ''' <summary>From the home window, the lists come from RBT and Calculer gives the amount.</summary>
    <Fact>
    Public Sub CalculGivesTheAllowance()
        Db.Scales()
        Dim amount As String = Nothing
        Using home As New frmACCUEIL
            home.Show()
            Ui.Answer(Of Form1)(
                Sub(f)
                    ' The types come in RBT's insertion order: car, moped, motorcycle.
                    Assert.Equal({"voiture", "cyclomoteur", "moto"}, f.cmb_type.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                    ' The band labels follow the car scale: 0 to T1K 5000, then T1K + 1 = 5001 to
                    ' T2K 20000, then above.
                    Assert.Equal({"de 0 à 5000", "de 5001 jusqu'à 20000", "Au dessus de 20000"}, f.cmb_tranche.Items.Cast(Of String))
                    f.cmb_tranche.SelectedIndex = 2
                    f.txt_kms.Text = "25000"
                    f.btn_calculer.PerformClick()
                    amount = f.txt_montant.Text
                    f.txt_nom.Text = "Martin"
                    f.btn_effacer.PerformClick()
                    Assert.Equal({"", "", ""}, {f.txt_nom.Text, f.txt_kms.Text, f.txt_montant.Text})
                    f.Cquitter.PerformClick()
                    Assert.False(f.Visible)
                End Sub)
            home.cmd_factures.PerformClick()
        End Using
        Ui.Done()
        ' Above 20000 km the amount adds the lower bands: 5000 × 0.5 + 15000 × 0.3 + 5000 × 0.35 =
        ' 2500 + 4500 + 1750 = 8750.
        Assert.Equal(Format(8750, "F"), amount)
    End Sub

    ''' <summary>The lower bands' amount plus the distance within the band, and the band warnings.</summary>
    <Theory>
    <InlineData(0, 0, "4000", "2000.00", Nothing)>
    <InlineData(0, 0, "6000", "", "Cette tranche s'applique aux kilométrages inférieurs à 5.001 kilomètres par an.")>
    <InlineData(0, 1, "10000", "4000.00", Nothing)>
    <InlineData(0, 1, "4000", "1200.00", "Cette tranche s'applique aux kilométrages supérieurs à 5.001 kilomètres par an.")>
    <InlineData(0, 2, "10000", "3500.00", "Cette tranche s'applique aux kilométrages supérieurs à 20.000 kilomètres par an.")>
    <InlineData(1, 2, "7000", "950.00", Nothing)>
    <InlineData(1, 1, "7000", "", "Cette tranche s'applique aux kilométrages inférieurs à 6.000 kilomètres par an.")>
    <InlineData(2, 2, "6000", "1300.00", Nothing)>
    <InlineData(2, 0, "2500", "", "Cette tranche s'applique aux kilométrages inférieurs à 2.001 kilomètres par an.")>
    Public Sub BandsAndTheirWarnings(ByVal vehicle As Integer, ByVal band As Integer, ByVal kms As String, ByVal expected As String, ByVal warning As String)
        Db.Scales()
        Using f As New Form1
            f.Show()
            f.cmb_type.SelectedIndex = vehicle
            f.cmb_tranche.SelectedIndex = band
            f.txt_kms.Text = kms
            ' Only a warning case expects a message box, and Ui.Messages must then hold exactly
            ' that warning.
            If warning IsNot Nothing Then Ui.AnswerMsgBox()
            f.btn_calculer.PerformClick()
            Assert.Equal(If(warning Is Nothing, New String() {}, {warning}), Ui.Messages)
            ' Format(0.5, "F") gives "0.50" or "0,50", so its second character turns the expected
            ' "." into the current culture's decimal separator.
            Assert.Equal(expected.Replace(".", Format(0.5, "F").Substring(1, 1)), f.txt_montant.Text)
        End Using
        Ui.Done()
    End Sub

    ''' <summary>Fills frmTARIF (type and power only when given) and saves it.</summary>
    Private Shared Sub Fill(ByVal f As frmTARIF, ByVal type As String, ByVal power As String, ByVal t1 As String)
        ' A type is given only for a new scale, which fills every field; editing sets T1 alone.
        If type IsNot Nothing Then
            f.txt_type.Text = type
            f.txt_chevaux.Text = power
            f.txt_T1K.Text = "5000"
            f.txt_T2K.Text = "20000"
            f.txt_T2.Text = "0.3"
            f.txt_T3.Text = "0.35"
            f.txt_AJ.Text = "1000"
            Ui.AnswerMsgBox()
        End If
        f.txt_T1.Text = t1
        f.Cquitter.PerformClick()
    End Sub

    Private Shared Sub Choose(ByVal list As TARIFS)
        ' Selecting the item does not raise a click, so the list's OnClick is raised by hand after
        ' it.
        list.ListView1.Items(0).Selected = True
        list.ListView1.Items(0).Focused = True
        Ui.Raise(list.ListView1, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Function Row(ByVal list As TARIFS) As String
        ' Sub-items run type, power, T1K, T1, T2K, T2, AJ, T3, which is the order of the expected
        ' strings.
        Return String.Join(" ", list.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
    End Function

    ''' <summary>Imprimer writes the remboursements row with cle 3, then overwrites it; Editions shows it.</summary>
    <Fact>
    Public Sub ImprimerWritesTheAllowanceThatEditionsShows()
        Db.Scales()
        Db.Run("DELETE FROM remboursements")
        Dim shown As New List(Of Integer)
        Using home As New frmACCUEIL
            home.Show()
            Ui.Answer(Of Form1)(
                Sub(f)
                    f.DateTimePicker1.Value = New Date(2027, 3, 1)
                    f.txt_nom.Text = "Martin"
                    f.txt_marque.Text = "Clio"
                    f.txt_affaire.Text = "Dossier 12"
                    For Each kms In {"4000", "25000"}
                        ' 4000 km falls in band 0 (4000 × 0.5 = 2000), and 25000 km falls in band
                        ' 2.
                        f.cmb_tranche.SelectedIndex = If(kms = "4000", 0, 2)
                        f.txt_kms.Text = kms
                        Ui.Answer(Of Editions)(
                            Sub(e)
                                ' The viewer names each grid after its table, so one row means one
                                ' allowance shown.
                                shown.Add(DirectCast(e.Etat.Controls("remboursements"), DataGridView).Rows.Count)
                                e.Cquitter.PerformClick()
                            End Sub)
                        f.btn_imprimer.PerformClick()
                    Next
                    ' A print whose calculation stops at a band warning writes and shows nothing.
                    f.cmb_tranche.SelectedIndex = 0
                    f.txt_kms.Text = "6000"
                    Ui.AnswerMsgBox()
                    ' No print happens after the warning, so this answer stays unused, which the 1
                    ' passed to Ui.Done reflects.
                    Ui.Answer(Of Editions)(Sub(e) e.Cquitter.PerformClick())
                    f.btn_imprimer.PerformClick()
                    f.Close()
                End Sub)
            home.cmd_factures.PerformClick()
        End Using
        Ui.Done(1)
        ' Each of the two prints showed one row, so the second print did not add a row beside the
        ' first.
        Assert.Equal({1, 1}, shown)
        Dim row = Db.Rows("SELECT * FROM remboursements").Rows.Cast(Of DataRow).Single()
        ' The single row left holds the second print: band 2 at rate 0.35, no addition, 8750 for
        ' 25000 km. Dates are compared by their day only.
        Assert.Equal(New Object() {3L, New Date(2027, 3, 1), "voiture", "5", "Au dessus de 20000", 0.35, "Martin", "Clio", "Dossier 12", 25000.0, 0.0, 8750.0, CShort(7)},
                     {"cle", "date", "type", "chevaux", "tranche", "taux", "nom", "vehicule", "affaire", "kms", "ajout", "montant", "edite"}.Select(Function(c) If(TypeOf row(c) Is Date, CDate(row(c)).Date, row(c))))
    End Sub
End Class
