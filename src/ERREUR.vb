''' <summary>
''' Looks up a localized message for an error number in the "ERR" section of an INI file and shows
''' it in a message box, returning the user's button choice as a Short.
''' </summary>
Module ERREUR

#Region "AffErreur"
    Public Function AffErreur(ByRef WErr As Short) As Short

        Dim Msg As String
        Dim Liste As String
        Dim Titre As String
        Dim Type As Integer
        Dim WStyl As Integer

        ' The key is the language prefix plus the number padded to five digits, so 42 becomes
        ' prefix & "00042".
        Dim Index As String = Gl_Ini_Language & String.Format("{0:00000}", WErr)
        Liste = SYST.IniReadValue("ERR", Index, "48 Error", Base_Erreur)
        ' The entry's first two characters must be digits, or Parse throws.
        Type = Integer.Parse(Liste.Substring(0, 2)) 'Type affichage
        If Liste.Length > 3 Then
            ' Skips the separator at index 2, so "48 Error" yields "Error".
            Msg = Liste.Substring(3, Liste.Length - 3) 'Libelle commentaire
        Else
            Msg = ""
        End If
        ' Code 64 gives OK only, 32 gives Yes/No, and anything else is shown as an exclamation.
        Select Case Type
            Case MsgBoxStyle.Information '-- info --
                Titre = "Information"
                WStyl = MsgBoxStyle.Information
                Return MsgBox("(" & WErr.ToString & ") " & Msg, WStyl + MsgBoxStyle.OkOnly, Titre)
            Case MsgBoxStyle.Question '-- question --
                Titre = "Question ?"
                WStyl = MsgBoxStyle.Question
                Return MsgBox("(" & WErr.ToString & ") " & Msg, WStyl + MsgBoxStyle.YesNo, Titre)
            Case Else '-- erreur --
                Titre = "Error !!"
                WStyl = MsgBoxStyle.Exclamation
                Return MsgBox("(" & WErr.ToString & ") " & Msg, WStyl + MsgBoxStyle.OkOnly, Titre)
        End Select

    End Function
#End Region

End Module
