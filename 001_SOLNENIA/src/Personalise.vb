' Applies the saved colour scheme and a screen-size scale to a form and up to three levels of its
' child controls. On the first call, while db is Nothing, it opens rembours.mdb and loads seven
' colours from color.ini into the shared c_ fields; later calls reuse them. It then picks the
' scale factor JCV from the primary screen height, multiplies the form size and each control's
' position and size by it, and sets each control's BackColor by its type name. Option Compare Text
' makes these name tests case-insensitive, so the case "Listview" also matches the ListView type
' name.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Globalization

Module Personalise

    ''' <summary>
    ''' Errors raised before the colour file is opened go to traitement_erreur, which shows
    ''' frmErreur modally and resumes at fin, skipping all scaling and colouring; in normal flow the
    ''' GoTo just below jumps over that handler.
    ''' </summary>
    Public Sub PersonnaliseComponent(ByRef Ctl As System.Windows.Forms.Form)
        On Error GoTo traitement_erreur
        GoTo sortie_erreur
traitement_erreur:
        Dim FormErr As New frmErreur
        FormErr.ShowDialog()
        FormErr.Dispose()
        FormErr.Close()
        Resume fin
sortie_erreur:

        ' Stored for Mnumdec: a French culture gives ',' and an English one gives '.'.
        virgule = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        Dim chaine As String

        'Récupération des couleurs des contrôles
        If IsNothing(db) Then
            Dim struc As couleur
            db = DAODBEngine_definst.OpenDatabase(Application.StartupPath & "\rembours.mdb", False)

            'Valeurs par défaut sont initialisées
            c_Button = Color.LightGray
            c_Group = Color.LightGray
            c_Panel = Color.LightGray
            c_Listview = Color.SkyBlue
            c_Label = Color.Gainsboro
            c_TextBox = Color.Cornsilk
            c_Form = Color.Navy
            ' From here errors go to sortie instead of the error form; this switch happens only on
            ' the first call, so on later calls an error while scaling still reaches
            ' traitement_erreur.
            On Error GoTo sortie
            'Lecture du fichier color.ini
            FileOpen(1, Application.StartupPath & "\color.ini", OpenMode.Input)
            ' Each colour is four values in the order A, B, G, R, reordered for FromArgb, and the
            ' seven groups follow the order Button, Form, Group, Label, Listview, Grid, TextBox.
            ' Only the start of the file is tested for EOF, so an empty file keeps all defaults.
            If Not EOF(1) Then
                '--- Button
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_Button = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                '--- Form
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_Form = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                '--- Group
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_Group = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                '--- Label
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_Label = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                '--- Listview
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_Listview = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                '--- Grid
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_Panel = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                '--- TextBox
                Input(1, struc.A)
                Input(1, struc.B)
                Input(1, struc.G)
                Input(1, struc.R)
                c_TextBox = Color.FromArgb(struc.A, struc.R, struc.G, struc.B)
                FileClose(1)
            End If
        End If
sortie:
        ' A short or wrong color.ini leaves it open here: it is closed, so that the colour screen can
        ' write it again.
        FileClose(1)
        Ctl.BackColor = c_Form
        ' Heights that are not listed, such as 1080, fall to Case Else and leave sizes unchanged.
        Select Case System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
            Case 480
                JCV = 0.8
            Case 600
                JCV = 1
            Case 768
                JCV = 1.28
            Case 1024
                JCV = 1.6
            Case 1050
                JCV = 1.75
            Case 1200
                JCV = 2
            Case Else
                JCV = 1
        End Select
        ' The Double products are converted back to Integer on assignment; for example, at 768
        ' pixels JCV is 1.28, so a form 500 wide becomes 640.
        Ctl.Width = Ctl.Width * JCV
        Ctl.Height = Ctl.Height * JCV
        For i = 0 To Ctl.Controls.Count - 1 'Parcours de controles sur la fiche
            ' CInt rounds halves to the nearest even integer: with JCV 1.75, a control at Left 10
            ' gives 17.5 and so 18, while one at Left 30 gives 52.5 and so 52.
            Ctl.Controls(i).Left = CInt(Ctl.Controls(i).Left * JCV)
            Ctl.Controls(i).Top = CInt(Ctl.Controls(i).Top * JCV)
            Ctl.Controls(i).Height = CInt(Ctl.Controls(i).Height * JCV)
            Ctl.Controls(i).Width = CInt(Ctl.Controls(i).Width * JCV)
            ' GetType.Name is the class name without its namespace; a type missing from the list
            ' below, such as RadioButton at this level, is painted Red.
            chaine = Ctl.Controls(i).GetType.Name
            Select Case chaine
                Case "Form"
                    Ctl.Controls(i).BackColor = c_Form
                Case "Button"
                    Ctl.Controls(i).BackColor = c_Button
                Case "Listview"
                    Ctl.Controls(i).BackColor = c_Listview
                Case "FileListBox"
                    Ctl.Controls(i).BackColor = c_Listview
                Case "ListBox"
                    Ctl.Controls(i).BackColor = c_Listview
                Case "DirListBox"
                    Ctl.Controls(i).BackColor = c_Listview
                Case "ComboBox"
                    Ctl.Controls(i).BackColor = c_TextBox
                Case "CheckBox"
                    Ctl.Controls(i).BackColor = c_Label
                ' A top-level Panel takes c_Form, while a nested Panel takes c_Panel.
                Case "Panel"
                    Ctl.Controls(i).BackColor = c_Form
                Case "GroupBox"
                    Ctl.Controls(i).BackColor = c_Group
                Case "Label"
                    Ctl.Controls(i).BackColor = c_Label
                Case "TextBox"
                    Ctl.Controls(i).BackColor = c_TextBox
                Case "MonthCalendar"
                    Ctl.Controls(i).BackColor = c_Label
                Case "Panel3D1"
                    Ctl.Controls(i).BackColor = c_Form
                Case "AxStatusBar"
                    Ctl.Controls(i).BackColor = c_Button
                Case "AxImageList"
                    Ctl.Controls(i).BackColor = c_Form
                Case "PictureBox"
                    Ctl.Controls(i).BackColor = c_Form
                Case "MDIClient"
                    Ctl.Controls(i).BackColor = c_Form
                Case "AxProgressBar"
                    Ctl.Controls(i).BackColor = c_Form
                Case "AxCommonDialog"
                    Ctl.Controls(i).BackColor = c_Form
                Case "CrystalReportViewer"
                    Ctl.Controls(i).BackColor = c_Listview
                Case Else
                    Ctl.Controls(i).BackColor = Color.Red
            End Select
            ' Child positions are relative to their container, so scaling them by the same JCV
            ' keeps their place inside the scaled container.
            If Not Ctl.Controls(i).Controls.Count = 0 Then 'Pour les containers
                For k = 0 To Ctl.Controls(i).Controls.Count - 1 ' Boucle dans les containers
                    Ctl.Controls(i).Controls(k).Left = CInt(Ctl.Controls(i).Controls(k).Left * JCV)
                    Ctl.Controls(i).Controls(k).Top = CInt(Ctl.Controls(i).Controls(k).Top * JCV)
                    Ctl.Controls(i).Controls(k).Height = CInt(Ctl.Controls(i).Controls(k).Height * JCV)
                    Ctl.Controls(i).Controls(k).Width = CInt(Ctl.Controls(i).Controls(k).Width * JCV)
                    chaine = Ctl.Controls(i).Controls(k).GetType.Name
                    ' This list differs from the top-level one: here RadioButton is coloured, but
                    ' CheckBox, MonthCalendar and PictureBox fall to Red.
                    Select Case chaine
                        Case "Form"
                            Ctl.Controls(i).Controls(k).BackColor = c_Form
                        Case "Button"
                            Ctl.Controls(i).Controls(k).BackColor = c_Button
                        Case "Listview"
                            Ctl.Controls(i).Controls(k).BackColor = c_Listview
                        Case "ListBox"
                            Ctl.Controls(i).Controls(k).BackColor = c_Listview
                        Case "Panel"
                            Ctl.Controls(i).Controls(k).BackColor = c_Panel
                        Case "GroupBox"
                            Ctl.Controls(i).Controls(k).BackColor = c_Group
                        Case "Label"
                            Ctl.Controls(i).Controls(k).BackColor = c_Label
                        Case "TextBox"
                            Ctl.Controls(i).Controls(k).BackColor = c_TextBox
                        Case "RadioButton"
                            Ctl.Controls(i).Controls(k).BackColor = c_Button
                        Case "PageView"
                            Ctl.Controls(i).Controls(k).BackColor = c_Button
                        Case "frmAbout"
                            Ctl.Controls(i).Controls(k).BackColor = c_Button
                        Case "ComboBox"
                            Ctl.Controls(i).Controls(k).BackColor = c_TextBox
                        Case Else
                            Ctl.Controls(i).Controls(k).BackColor = Color.Red
                    End Select
                    ' This third level is the deepest one handled, so controls nested further keep
                    ' their size, position and colour.
                    If Not Ctl.Controls(i).Controls(k).Controls.Count = 0 Then 'Pour les containers
                        For l = 0 To Ctl.Controls(i).Controls(k).Controls.Count - 1
                            Ctl.Controls(i).Controls(k).Controls(l).Left = CInt(Ctl.Controls(i).Controls(k).Controls(l).Left * JCV)
                            Ctl.Controls(i).Controls(k).Controls(l).Top = CInt(Ctl.Controls(i).Controls(k).Controls(l).Top * JCV)
                            Ctl.Controls(i).Controls(k).Controls(l).Height = CInt(Ctl.Controls(i).Controls(k).Controls(l).Height * JCV)
                            Ctl.Controls(i).Controls(k).Controls(l).Width = CInt(Ctl.Controls(i).Controls(k).Controls(l).Width * JCV)
                            chaine = Ctl.Controls(i).Controls(k).Controls(l).GetType.Name
                            ' At this level ListBox and ComboBox are not listed and so become Red.
                            Select Case chaine
                                Case "Form"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Form
                                Case "Button"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Button
                                Case "Listview"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Listview
                                Case "Panel"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Panel
                                Case "GroupBox"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Group
                                Case "Label"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Label
                                Case "TextBox"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_TextBox
                                Case "Calendar"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Label
                                Case "TabControl"
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = c_Button
                                Case Else
                                    Ctl.Controls(i).Controls(k).Controls(l).BackColor = Color.Red
                            End Select
                        Next
                    End If
                Next
            End If
        Next
' Reached after the last control, or from the error handler.
fin:
    End Sub
End Module
