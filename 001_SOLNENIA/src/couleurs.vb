Option Compare Text

''' <summary>
''' Form for choosing the colours of seven kinds of controls. Each label acts as a swatch that shows
''' one shared colour variable, and the two buttons write colours to color.ini.
''' </summary>
Friend Class couleurs

#Region "Default Instance"

    ''' <summary>
    ''' Shared form returned by DefInstance. The getter replaces it with a new form once this one
    ''' has been disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As couleurs
    ''' <summary>
    ''' True only while the DefInstance getter is constructing a form, so the constructor knows to
    ''' register itself.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates the form lazily on first read or after disposal. The setter lets a caller replace
    ''' the stored form or clear it with Nothing.
    ''' </summary>
    Public Shared Property DefInstance() As couleurs
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New couleurs()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As couleurs)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Registers itself as the default instance only when none exists and either DefInstance is
    ''' building it or this form's class declares the assembly's entry point. The empty Catch
    ''' ignores a failed entry-point check, for example when EntryPoint is Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        ' Runs after InitializeComponent, so the call receives the form with all its controls
        ' already created.
        Personalise.PersonnaliseComponent(Me)
    End Sub

    ''' <summary>
    ''' Paints each swatch with its current shared colour. Any error jumps to error1, shows
    ''' frmErreur modally, then resumes at suite, skipping the remaining assignments. The GoTo debut
    ''' makes a normal entry bypass that handler block.
    ''' </summary>
    Private Sub couleurs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:


        Me.LTEXTES.BackColor = c_TextBox
        Me.LBOITES.BackColor = c_Form
        Me.LLISTES.BackColor = c_Listview
        Me.LBOUTONS.BackColor = c_Button
        Me.LGROUPES.BackColor = c_Group
        Me.LPANNEAUX.BackColor = c_Panel
        Me.LLABELS.BackColor = c_Label
suite:
    End Sub

    ''' <summary>
    ''' The colour dialog opens as soon as the pointer enters the swatch; no click is needed. The
    ''' border marks the active swatch while the modal dialog is open. Cancelling leaves the colour
    ''' unchanged. Nothing is saved to disk here; only Button1 writes the file.
    ''' </summary>
    Private Sub LTEXTES_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LTEXTES.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LTEXTES.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Updates the shared colour as well as the swatch, so the new colour is what
            ' Button1_Click later saves.
            c_TextBox = ColorDialog1.Color
            Me.LTEXTES.BackColor = c_TextBox
        End If
        Me.LTEXTES.BorderStyle = BorderStyle.None
suite:
    End Sub

    ''' <summary>
    ''' Same pattern as the text-box swatch, applied to c_Form.
    ''' </summary>
    Private Sub LBOITES_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBOITES.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LBOITES.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            c_Form = ColorDialog1.Color
            Me.LBOITES.BackColor = c_Form
        End If
        Me.LBOITES.BorderStyle = BorderStyle.None

suite:
    End Sub

    ''' <summary>
    ''' Same pattern, applied to c_Listview.
    ''' </summary>
    Private Sub LLISTES_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LLISTES.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LLISTES.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            c_Listview = ColorDialog1.Color
            Me.LLISTES.BackColor = c_Listview
        End If
        Me.LLISTES.BorderStyle = BorderStyle.None
suite:
    End Sub

    ''' <summary>
    ''' Same pattern, applied to c_Button.
    ''' </summary>
    Private Sub LBOUTONS_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBOUTONS.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LBOUTONS.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            c_Button = ColorDialog1.Color
            Me.LBOUTONS.BackColor = c_Button
        End If
        Me.LBOUTONS.BorderStyle = BorderStyle.None
suite:
    End Sub

    ''' <summary>
    ''' Same pattern, applied to c_Group.
    ''' </summary>
    Private Sub LGROUPES_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LGROUPES.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LGROUPES.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            c_Group = ColorDialog1.Color
            Me.LGROUPES.BackColor = c_Group
        End If
        Me.LGROUPES.BorderStyle = BorderStyle.None

suite:
    End Sub

    ''' <summary>
    ''' Same pattern, applied to c_Panel.
    ''' </summary>
    Private Sub LPANNEAUX_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LPANNEAUX.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LPANNEAUX.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            c_Panel = ColorDialog1.Color
            Me.LPANNEAUX.BackColor = c_Panel
        End If
        Me.LPANNEAUX.BorderStyle = BorderStyle.None
suite:
    End Sub

    ''' <summary>
    ''' Same pattern, applied to c_Label.
    ''' </summary>
    Private Sub LLABELS_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LLABELS.MouseEnter
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur

        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        Me.LLABELS.BorderStyle = BorderStyle.FixedSingle
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            c_Label = ColorDialog1.Color
            Me.LLABELS.BackColor = c_Label
        End If
        Me.LLABELS.BorderStyle = BorderStyle.None

suite:
    End Sub

    ''' <summary>
    ''' Saves the seven shared colours to color.ini in the application's startup folder. Each colour
    ''' takes four lines, giving 28 lines in total. Colours are written in the fixed order button,
    ''' form, group, label, list view, panel, text box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur
        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        ' OutputMode creates the file or empties an existing one, so every save rewrites the whole
        ' file. File number 1 stays in use until FileClose(1).
        FileOpen(1, Application.StartupPath & "\color.ini", OpenMode.Output)
        ' A couleur value is filled from each colour in turn and then printed.
        Dim c As couleur

        c.A = c_Button.A
        c.B = c_Button.B
        c.G = c_Button.G
        c.R = c_Button.R

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = c_Form.A
        c.B = c_Form.B
        c.G = c_Form.G
        c.R = c_Form.R

        ' Second block: the form colour, in the same A, B, G, R order.
        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = c_Group.A
        c.B = c_Group.B
        c.G = c_Group.G
        c.R = c_Group.R

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = c_Label.A
        c.B = c_Label.B
        c.G = c_Label.G
        c.R = c_Label.R

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = c_Listview.A
        c.B = c_Listview.B
        c.G = c_Listview.G
        c.R = c_Listview.R

        ' Fifth block: the list-view colour.
        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = c_Panel.A
        c.B = c_Panel.B
        c.G = c_Panel.G
        c.R = c_Panel.R

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = c_TextBox.A
        c.B = c_TextBox.B
        c.G = c_TextBox.G
        c.R = c_TextBox.R

        ' Last block: the text-box colour, ending the 28 lines.
        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        ' Releases file number 1 so the file can be reopened by the next save or reset.
        FileClose(1)

        ' The controls already shown are not recoloured here; per the message, the saved colours
        ' take effect on the next start.
        MsgBox("Vos modification de couleurs s'appliqueront au prochain démarrage de votre application", MsgBoxStyle.Information)
suite:
    End Sub

    ''' <summary>
    ''' Overwrites color.ini with a fixed set of seven colours in the same layout as Button1_Click.
    ''' It leaves the shared variables and the swatches unchanged, so saving with Button1 afterwards
    ''' would write back the colours still held in memory.
    ''' </summary>
    Private Sub Corigine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Corigine.Click
        On Error GoTo error1
        GoTo debut
error1:
        Dim messageerreur As New frmErreur
        messageerreur.ShowDialog()
        messageerreur.Dispose()
        messageerreur.Close()
        Resume suite
debut:

        FileOpen(1, Application.StartupPath & "\color.ini", OpenMode.Output)
        Dim c As couleur

        ' By the shared slot order, this first block fills the button position, and the following
        ' blocks fill form, group, label, list view, panel and text box.
        c.A = 255
        c.B = 152
        c.G = 159
        c.R = 136

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = 255
        c.B = 65
        c.G = 69
        c.R = 56

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = 255
        c.B = 123
        c.G = 131
        c.R = 105

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = 255
        c.B = 193
        c.G = 198
        c.R = 185

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = 255
        c.B = 214
        c.G = 217
        c.R = 208

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        c.A = 255
        c.B = 97
        c.G = 102
        c.R = 83

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        ' Seventh block, which fills the text-box position.
        c.A = 255
        c.B = 251
        c.G = 240
        c.R = 106

        PrintLine(1, c.A)
        PrintLine(1, c.B)
        PrintLine(1, c.G)
        PrintLine(1, c.R)

        FileClose(1)
        ' Shows the same message as the save button, because the restored values are likewise only
        ' applied at the next start.
        MsgBox("Vos modification de couleurs s'appliqueront au prochain démarrage de votre application", MsgBoxStyle.Information)
suite:
    End Sub
End Class
