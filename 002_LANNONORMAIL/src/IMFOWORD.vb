' Keeps one shared Word instance, with a document and a range, in module fields. Ouvertureword
' creates the instance only when none exists. Fermetureword quits it and clears the field, so a
' later open starts a new one. Presenteword edits Obj_Document, which must be set first, in three
' loops. They shorten whitespace before a comma, then spaces before a comma, then collapse doubled
' commas.
Option Compare Text
Option Strict On
Option Explicit On
Imports Microsoft.Office.Interop.Word

Module IMFOWORD
    Public Obj_Word As Microsoft.Office.Interop.Word.Application
    Public Obj_Document As Microsoft.Office.Interop.Word.Document
    Public Obj_Range As Microsoft.Office.Interop.Word.Range

    Public Sub Ouvertureword()
        If Not IsNothing(Obj_Word) Then
            Exit Sub
        Else
            On Error GoTo erreur_word
            Obj_Word = CType(CreateObject("Word.Application"), Microsoft.Office.Interop.Word.Application)
        End If
        Exit Sub
erreur_word:
        MsgBox("Impossible d'ouvrir Word " & CStr(Err.Number) & " " & ErrorToString(), MsgBoxStyle.Exclamation)
        MsgBox("Fin du Programme ", MsgBoxStyle.Information)
        End
    End Sub

    Public Sub Fermetureword()
        On Error GoTo pas_denissialise
        If Not IsNothing(Obj_Word) Then
            Obj_Word.Quit()
            Obj_Word = Nothing
        End If
pas_denissialise:
    End Sub
    Public Sub Presenteword()
        Do
            ' Each pass re-reads the whole content, because Execute narrows Obj_Range to the
            ' match. Starting again from the top also catches matches that earlier replacements
            ' create.
            Obj_Range = Obj_Document.Content
            With Obj_Range.Find
                .Execute(FindText:="^w,", Forward:=True)
                If Obj_Range.Find.Found = True Then
                    ' Each pass removes one character. Three spaces then a comma (length 4) keep
                    ' Left 2, giving two spaces and a comma, so three passes reduce it to a bare
                    ' comma.
                    Obj_Range.Text = Left(Obj_Range.Text, (Len(Obj_Range.Text) - 2)) & ","
                Else
                    Exit Do
                End If
            End With
        Loop
        Do
            Obj_Range = Obj_Document.Content
            With Obj_Range.Find
                .Execute(FindText:="^s,", Forward:=True)
                If (Obj_Range.Find.Found = True) Then
                    Obj_Range.Text = Left(Obj_Range.Text, (Len(Obj_Range.Text) - 2)) & ","
                Else
                    Exit Do
                End If
            End With
        Loop
        Do
            Obj_Range = Obj_Document.Content
            With Obj_Range.Find
                .Execute(FindText:=",,", Forward:=True)
                If (Obj_Range.Find.Found = True) Then
                    ' Three commas in a row need two passes to become one.
                    Obj_Range.Text = ","
                Else
                    Exit Do
                End If
            End With
        Loop

        On Error Resume Next

    End Sub
End Module
