Module SYST

    ''' <summary>
    ''' Reads Key in [Section] of an ini-format file. Section and key names ignore case, as the
    ''' Windows profile calls do. DefVal is returned when the file, the section or the key is missing.
    ''' </summary>
    Public Function IniReadValue(ByVal Section As String, ByVal Key As String, _
                                 ByVal DefVal As String, ByVal FileName As String) As String
        Dim DansSection As Boolean = False
        Dim Pos As Integer
        If Not File.Exists(FileName) Then Return DefVal
        For Each Ligne As String In File.ReadAllLines(FileName)
            Ligne = Trim(Ligne)
            If Ligne.StartsWith("[") And Ligne.EndsWith("]") Then
                DansSection = String.Equals(Trim(Mid(Ligne, 2, Len(Ligne) - 2)), Section, StringComparison.OrdinalIgnoreCase)
            ElseIf DansSection Then
                Pos = InStr(Ligne, "=")
                If Pos > 1 AndAlso String.Equals(Trim(Left(Ligne, Pos - 1)), Key, StringComparison.OrdinalIgnoreCase) Then
                    Return Trim(Mid(Ligne, Pos + 1))
                End If
            End If
        Next
        Return DefVal
    End Function

    ''' <summary>
    ''' The number as trimmed text in the current culture, as IsNumeric and CDbl read it back.
    ''' </summary>
    Public Function PTrim_CStr(ByVal Valeur As Double) As String
        Return Trim(CStr(Valeur))
    End Function

    ''' <summary>
    ''' Rounded to the nearest whole number. Example: CV_Dble_CLng(1.0342889 * 1000000) / 1000000
    ''' gives 1.034289.
    ''' </summary>
    Public Function CV_Dble_CLng(ByVal Valeur As Double) As Long
        Return CLng(Valeur)
    End Function

    ''' <summary>
    ''' Val that also takes a comma as the decimal point, so "1,0001" gives 1.0001.
    ''' </summary>
    Public Function PVal(ByVal Texte As String) As Double
        Return Val(Replace(Texte, ",", "."))
    End Function

    ''' <summary>
    ''' The integer part: 45.5125 gives 45.
    ''' </summary>
    Public Function Mth_PartEnt(ByVal Valeur As Double) As Integer
        Return CInt(Fix(Valeur))
    End Function

End Module
