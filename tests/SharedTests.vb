Imports System.IO
Imports Xunit

Public Class SharedTests
    ''' <summary>
    ''' Each test deletes this file in its Finally, so the next one starts with no color.ini.
    ''' </summary>
    Private Shared ReadOnly Ini As String = Path.Combine(Application.StartupPath, "color.ini")

    ''' <summary>The colour screen saves the chosen colours, then the defaults; each next start applies them.</summary>
    <Fact>
    Public Sub ParametrageSavesTheColoursThatTheNextStartApplies()
        ' Red 10, green 20 and blue 30 differ from each other, so their order in the file can be
        ' checked.
        Dim chosen = Color.FromArgb(255, 10, 20, 30)
        Try
            Using home As New IXBENEX.frmACCUEIL
                home.Show()
                ' The answer is registered before the click at the end, because cmd_param opens
                ' couleurs modally and the click returns only once that window closes.
                Ui.Answer(Of IXBENEX.couleurs)(
                    Sub(c)
                        c.ColorDialog1.Color = chosen
                        ' Registered before the raise: entering LBOITES is expected to open the
                        ' colour dialog, accept the preset colour and apply it to LBOITES.
                        Ui.AnswerColorDialog()
                        Ui.Raise(c.LBOITES, "OnMouseEnter", EventArgs.Empty)
                        Assert.Equal(chosen, c.LBOITES.BackColor)
                        Ui.AnswerMsgBox()
                        c.Button1.PerformClick()
                    End Sub)
                home.cmd_param.PerformClick()
            End Using
            ' Lines five to eight hold the chosen colour as 255, 30, 20, 10, that is alpha, then
            ' blue, green and red; Trim allows for padding around each value.
            Assert.Equal({"255", "30", "20", "10"}, File.ReadAllLines(Ini).Skip(4).Take(4).Select(Function(l) l.Trim()))
            ' Restart closes the database, so the new window reads the database and color.ini as
            ' it would at a fresh start.
            Using home = Restart(Function() New IXBENEX.frmACCUEIL)
                Assert.Equal(chosen, home.BackColor)
                WriteOriginalColours(home)
            End Using
            Assert.Equal(28, File.ReadAllLines(Ini).Length)
            ' SOLNENIA reads the same color.ini, so after IXBENEX has written the defaults,
            ' SOLNENIA's home window takes that colour.
            Using home = Restart(Function() New SOLNENIA.frmACCUEIL)
                Assert.Equal(Color.FromArgb(255, 56, 69, 65), home.BackColor)
            End Using
            ' Done fails if an answer threw or if a registered window never showed.
            Ui.Done()
        Finally
            File.Delete(Ini)
        End Try
    End Sub

    ''' <summary>
    ''' A color.ini too short, or with a value out of range, keeps the defaults from there on,
    ''' and the colour screen can still write a whole one.
    ''' </summary>
    <Theory>
    <InlineData("255|0|0|255|255|0", 255, 0, 0)>
    <InlineData("255|0|0|300", 211, 211, 211)>
    Public Sub ABrokenColorIniKeepsTheDefaults(ByVal content As String, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
        Try
            ' Splitting on "|" puts each value on its own line, the layout the programs read.
            File.WriteAllLines(Ini, content.Split("|"c))
            Using home = Restart(Function() New IXBENEX.frmACCUEIL)
                Assert.Equal(Color.FromArgb(255, red, green, blue).ToArgb(), IXBENEX.IMMO01.c_Button.ToArgb())
                ' In the first case only two lines follow the button colour, so the form colour
                ' and everything after it keep their defaults.
                Assert.Equal(Color.Navy, home.BackColor)
                Assert.Equal(Color.Cornsilk, IXBENEX.IMMO01.c_TextBox)
                WriteOriginalColours(home)
            End Using
            Ui.Done()
            Assert.Equal(28, File.ReadAllLines(Ini).Length)
        Finally
            File.Delete(Ini)
        End Try
    End Sub

    ''' <summary>An error trap shows frmErreur with the error; Reprendre goes on.</summary>
    <Fact>
    Public Sub ErrorScreenShowsTheErrorAndReprendreGoesOn()
        ' With RBT empty, opening the schedule through cmd_factures is expected to trip the error
        ' trap.
        Db.Run("DELETE FROM RBT")
        Dim shown As String() = Nothing
        Using home As New IXBENEX.frmACCUEIL
            home.Show()
            ' Both answers are registered before the click. frmErreur comes first and is left with
            ' Reprendre (Button1); Form1 then opening shows that the code went on after the error.
            Ui.Answer(Of IXBENEX.frmErreur)(
                Sub(e)
                    shown = {e.txt_numero.Text, e.txt_erreur.Text}
                    e.Button1.PerformClick()
                End Sub)
            Ui.Answer(Of IXBENEX.Form1)(Sub(f) f.Cquitter.PerformClick())
            home.cmd_factures.PerformClick()
        End Using
        Ui.Done()
        ' The texts were copied out inside the answer, so they can be checked after the windows
        ' are gone.
        Assert.Equal("5", shown(0))
        Assert.NotEmpty(shown(1))
    End Sub

    ''' <summary>The common routines of MCOMMUN, with GCOMMUN set by their caller.</summary>
    <Fact>
    Public Sub CommonRoutinesDoWhatTheirCommentsSay()
        ' The routines are given paths built by string concatenation, so the folder keeps its
        ' trailing separator.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
        Directory.CreateDirectory(folder & "IMMOMDB")
        Try
            Dim base = folder & "IMMOMDB/IMMO.MDB"
            ' A copy is used, so the shipped rembours.mdb is never compacted or repaired itself.
            File.Copy(Path.Combine(Application.StartupPath, "rembours.mdb"), base)
            SOLNENIA.GCOMMUN.Gpath = folder
            SOLNENIA.MCOMMUN.CompacteDatabase()
            ' After compaction only IMMO.MDB remains in the folder, with no working copy left
            ' behind.
            Assert.Equal({"IMMO.MDB"}, Directory.GetFiles(folder & "IMMOMDB").Select(Function(f) Path.GetFileName(f)))
            SOLNENIA.GCOMMUN.Gpathbase = folder & "IMMOMDB\"
            SOLNENIA.GCOMMUN.Gmdbname = "IMMO.MDB"
            SOLNENIA.MCOMMUN.RepareDatabase()
            ' After repair the base still opens and RBT can be queried.
            Assert.NotNull(New DAO.DBEngine().OpenDatabase(base).OpenRecordset("select * from RBT"))

            ' Each line holds an error number, then its message in quotes.
            File.WriteAllLines(folder & "erreurs.txt", {"3,""Base absente""", "7,""Fichier l'an"""})
            SOLNENIA.GCOMMUN.GfileM = folder & "erreurs.txt"
            SOLNENIA.MCOMMUN.MChargeM()
            SOLNENIA.GCOMMUN.GfileM = folder & "absent.txt"
            SOLNENIA.MCOMMUN.MChargeM()
            ' Loading from a missing file keeps what the first load filled in. Number 2 was never
            ' listed and stays Nothing, while 3 and 7 hold their messages without the quotes.
            Assert.Equal({Nothing, "Base absente", "Fichier l'an"}, {SOLNENIA.GCOMMUN.Gtablerr(2), SOLNENIA.GCOMMUN.Gtablerr(3), SOLNENIA.GCOMMUN.Gtablerr(7)})

            ' Each single quote is doubled, as an SQL string literal needs.
            Assert.Equal("l''an d''ici", SOLNENIA.MCOMMUN.Mquote("l'an d'ici"))
            ' "12,5" reads the comma as the decimal mark; in "1,234,5" the second comma ends the
            ' number, giving 1.234; "abc" gives 0.
            Assert.Equal({12.5, 1.234, 0}, {SOLNENIA.MCOMMUN.Mval("12,5"), SOLNENIA.MCOMMUN.Mval("1,234,5"), SOLNENIA.MCOMMUN.Mval("abc")})
            Dim a = "a", b = "b"
            SOLNENIA.MCOMMUN.MEchange(a, b)
            Assert.Equal({"b", "a"}, {a, b})
            Dim key = CShort(AscW("e"c))
            ' Mmaj changes the key code it is passed ByRef, turning a lower-case letter into its
            ' capital.
            SOLNENIA.MCOMMUN.Mmaj(key)
            Assert.Equal(CShort(AscW("E"c)), key)
            Assert.Equal(0S, SOLNENIA.MCOMMUN.MStartApp("true"))
            ' Registered before the call for the absent program, because its failure message is
            ' modal.
            Ui.AnswerMsgBox()
            Assert.Equal(0S, SOLNENIA.MCOMMUN.MStartApp(folder & "absent"))
            ' Only one message was noted, so starting "true" showed none.
            Assert.Equal({"Impossible de charger l'application " & folder & "absent"}, Ui.Messages)
            Ui.Done()
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>A compaction that fails says so and leaves the original database in place.</summary>
    <Fact>
    Public Sub FailedCompactionKeepsTheOriginal()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
        Directory.CreateDirectory(folder & "IMMOMDB")
        Try
            ' The file exists but is no database, so compaction has to fail.
            File.WriteAllText(folder & "IMMOMDB/IMMO.MDB", "pas une base")
            SOLNENIA.GCOMMUN.Gpath = folder
            Ui.AnswerMsgBox()
            SOLNENIA.MCOMMUN.CompacteDatabase()
            Assert.StartsWith("Le compactage de la base n'a pu s'effectuer ", Assert.Single(Ui.Messages))
            ' The failed compaction left the original bytes untouched.
            Assert.Equal("pas une base", File.ReadAllText(folder & "IMMOMDB/IMMO.MDB"))
            Ui.Done()
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>Opens PARAMETRAGE DU LOGICIEL, writes the original colours, and leaves with Abandonner.</summary>
    Private Shared Sub WriteOriginalColours(ByVal home As IXBENEX.frmACCUEIL)
        Ui.Answer(Of IXBENEX.couleurs)(
            Sub(c)
                Ui.AnswerMsgBox()
                ' Corigine writes the default colours; its message is answered by the answer
                ' registered just above, and Button2 (Abandonner) then closes the screen.
                c.Corigine.PerformClick()
                c.Button2.PerformClick()
            End Sub)
        home.cmd_param.PerformClick()
    End Sub

    ''' <summary>Starts the program's window anew, as at a new start: the database and colours are read again.</summary>
    Private Shared Function Restart(Of T As Form)(ByVal start As Func(Of T)) As T
        ' The assembly of T picks the IMMO01 whose database is closed. Nulling db lets the new
        ' window open it again, as the check on IMMO01.db after showing the home window expects.
        If GetType(T).Assembly Is GetType(IXBENEX.frmACCUEIL).Assembly Then
            IXBENEX.IMMO01.db?.Close()
            IXBENEX.IMMO01.db = Nothing
        Else
            SOLNENIA.IMMO01.db?.Close()
            SOLNENIA.IMMO01.db = Nothing
        End If
        Dim home = start()
        home.Show()
        Return home
    End Function
End Class
