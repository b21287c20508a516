' Gathers shared helpers: DAO compaction and repair of the Access database, loading of an
' error-message table from a text file, keyboard filters for uppercase, digit and decimal entry,
' and string helpers for doubling quotes and parsing numbers. Each key filter takes a character
' code by reference and overwrites it, setting it to 0 when the key is refused. Mnumdec relies on
' the separator held in virgule, while Mval always turns a comma into a period before parsing.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Module MCOMMUN
    ''' <summary>
    ''' Compacts into COMP.MDB first and deletes IMMO.MDB only after that succeeds, so a failed
    ''' compaction jumps to L1 with the original still in place, and the message shows the error
    ''' number and text.
    ''' </summary>
    Public Sub CompacteDatabase()
        On Error GoTo L1
        DAODBEngine_definst.CompactDatabase(GCOMMUN.Gpath & "IMMOMDB\IMMO.MDB", GCOMMUN.Gpath & "IMMOMDB\COMP.MDB")
        Kill(GCOMMUN.Gpath & "IMMOMDB\IMMO.MDB") 'Détruit la base sans compactage
        Rename(GCOMMUN.Gpath & "IMMOMDB\COMP.MDB", GCOMMUN.Gpath & "IMMOMDB\IMMO.MDB") 'renomme la base compactée
L0:
        Exit Sub
L1:
        MsgBox("Le compactage de la base n'a pu s'effectuer " & Err.Number & " " & ErrorToString(), MsgBoxStyle.Critical)
        Resume L0
    End Sub


    Public Sub MChargeM()
        Dim Vindice As Short
        Dim Vlib As String
        '-------------------------------------------------------------------------------
        'Crée des tables en mémoires (utilisation de type uniquement) chargement global
        '-------------------------------------------------------------------------------

        Gnumfichier = FreeFile()
        On Error GoTo L0
        ' Each record is an index followed by its label, and the label is stored at that index of
        ' Gtablerr; an index outside the array's bounds raises an error that ends the load at L0.
        FileOpen(Gnumfichier, GfileM, OpenMode.Input, OpenAccess.Read)
        Do While Not EOF(Gnumfichier)
            Input(Gnumfichier, Vindice)
            Input(Gnumfichier, Vlib)
            Gtablerr(Vindice) = Vlib
        Loop
        FileClose(Gnumfichier)
L0:
        ' An error jumps here past the FileClose above: the file is closed here too.
        FileClose(Gnumfichier)
        Exit Sub
    End Sub
    Public Sub MEchange(ByRef A As String, ByRef B As String)
        Dim TempVAR As String
        '  '----------------------------------------
        '  'Permuter 2 variables
        '  '------------------------------------------------
        TempVAR = A
        A = B
        B = TempVAR
    End Sub
    ''' <summary>
    ''' Replaces a key code with its uppercase form: for example 97 ('a') becomes 65 ('A'), and
    ''' codes with no uppercase form stay the same.
    ''' </summary>
    Public Sub Mmaj(ByRef CodeAscii As Short)
        CodeAscii = Asc(UCase(Chr(CodeAscii)))
    End Sub


    ''' <summary>
    ''' Keeps digits 0-9, space (32) and backspace (8); any other code becomes 0 with a beep, so 'a'
    ''' (97) becomes 0 while '7' (55) passes.
    ''' </summary>
    Public Sub Mnum(ByRef ToucheAscii As Short)
        If (ToucheAscii < 48 Or ToucheAscii > 57) And Not ToucheAscii = 32 And Not ToucheAscii = 8 Then '48 et 57 = code ASCII des chiffres 0 et 9
            ToucheAscii = 0 'ignorer la touche & Ie saisie
            Beep() 'Avertir l'utilisateur par un bip (optionnel
        End If
    End Sub

    ''' <summary>
    ''' Unlike Mnum, this filter refuses space; with virgule set to ',', a typed '.' (46) becomes 44
    ''' and is kept, while '-' (45) becomes 0.
    ''' </summary>
    Public Sub Mnumdec(ByRef ToucheAscii As Short)
        Select Case ToucheAscii
            Case Asc(","), Asc(".") 'La saisie de points ou virgule est acceptée
                ToucheAscii = Asc(virgule)
        End Select
        If (ToucheAscii < 48 Or ToucheAscii > 57) And Not ToucheAscii = Asc(virgule) And Not ToucheAscii = 8 Then
            ToucheAscii = 0
            Beep() 'Avertir l'utilisateur par un bip (optionnel
        End If
    End Sub

    Public Function Mquote(ByVal Vchaine As String) As String
        Dim VposQuote As Short
        VposQuote = InStr(Vchaine, "'")
        ' Doubles every single quote: for "l'a" the quote is found at 2, the string becomes
        ' "l''a", and the search restarts at 4, past both quotes.
        Do While VposQuote <> 0
            Vchaine = Left(Vchaine, VposQuote) & "'" & Right(Vchaine, Len(Vchaine) - VposQuote)
            VposQuote = InStr(VposQuote + 2, Vchaine, "'")
        Loop
        Mquote = Vchaine
    End Function

    Public Sub Mselect(ByRef Vzonetexte As String)
    End Sub

    Public Function MStartApp(ByRef appname As String) As Short
        Dim link As Short
        On Error Resume Next
        link = Shell(appname, AppWinStyle.MaximizedFocus, False, -1) >= 31
        If Err.Number <> 0 Then MsgBox("Impossible de charger l'application " & appname)
        MStartApp = 0
    End Function

    Public Function MTransformeSigle(ByRef Vchaine As String) As String
        Dim Vlong As Short

        Vlong = Len(Vchaine)
        If Vlong < 2 Or Vlong > 100 Then
            MTransformeSigle = Vchaine
        End If
    End Function

    ''' <summary>
    ''' Only the first comma becomes a period, and Val then reads up to the first character it
    ''' cannot parse, so "12,5" gives 12.5 and "1,234,5" gives 1.234.
    ''' </summary>
    Public Function Mval(ByVal Vzone As String) As Double
        Dim Vinter As String
        Dim VposVirgule As Short

        Vinter = Vzone
        VposVirgule = InStr(Vinter, ",")
        If VposVirgule > 0 Then
            Mid(Vinter, VposVirgule, 1) = "."
        End If
        Mval = Val(Vinter)
    End Function
    ''' <summary>
    ''' Repairs the file named by Gpathbase and Gmdbname, not the GCOMMUN.Gpath path that
    ''' CompacteDatabase uses.
    ''' </summary>
    Public Sub RepareDatabase()
        DAODBEngine_definst.RepairDatabase(Gpathbase & Gmdbname) 'répare la base
    End Sub
End Module
