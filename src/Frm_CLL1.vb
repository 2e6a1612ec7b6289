' Converts coordinates between three input styles and shows them in the others. Row 1 takes plain
' decimal numbers, row 2 takes fixed-width text with degrees, minutes and thousandths of a minute,
' and row 3 takes colon-separated degrees:minutes:seconds after a hemisphere letter. Each
' Validating handler parses its text box into a Double field and cancels the focus change on bad
' input. The option buttons and Cmd_Clc then format those stored Doubles into the result boxes of
' each checked row, so the results always reflect the last accepted input, not the raw text.
Option Strict Off
Option Explicit On
Public Class Frm_CLL1


    ''' <summary>
    ''' Parsed values in decimal degrees, negative for S or W in rows 2 and 3. Load and the
    ''' Validating handlers write them; the display handlers only read them.
    ''' </summary>
    Dim XLat1 As Double
    Dim XLon1 As Double
    Dim XLat2 As Double
    Dim XLon2 As Double
    Dim XLat3 As Double
    Dim XLon3 As Double
    ''' <summary>
    ''' Scratch parts for degrees, minutes and the minor unit, shared by the row 2 and row 3
    ''' parsers. They are meaningful only within one handler call.
    ''' </summary>
    Dim W1 As Double
    Dim W2 As Double
    Dim W3 As Double

    Private Sub Lon3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lon3.TextChanged

    End Sub
    Private Sub Cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Seeds each input with text and sets the matching Double directly, because Validating runs
    ''' only when the user leaves a field. For example, "0011222N" gives 0 + 11/60 + 222/60000 =
    ''' 0.187033, and "N1:1:1.0001" gives 1 + 1/60 + 1.0001/3600 = 1.016944. The text and the Double
    ''' must stay consistent if either is edited.
    ''' </summary>
    Private Sub Frm_CLL1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Lat1.Text = SYST.PTrim_CStr(1.12345)
        Me.XLat1 = 1.12345
        Me.Lon1.Text = SYST.PTrim_CStr(1.12345)
        Me.XLon1 = 1.12345
        Me.RLat1.Text = " "
        Me.RLat1A.Text = " "
        Me.RLon1.Text = " "
        Me.RLon1a.Text = " "

        Me.Lat2.Text = "0011222N"
        Me.XLat2 = 0.187033
        Me.Lon2.Text = "00011222E"
        Me.XLon2 = 0.187033          '0,187033
        Me.Rlat2.Text = " "
        Me.RLat2a.Text = " "
        Me.RLon2.Text = " "
        Me.RLon2a.Text = " "

        Me.Lat3.Text = "N1:1:" & SYST.PTrim_CStr(1.0001)
        Me.XLat3 = 1.016944              '1,016944
        Me.Lon3.Text = "E2:2:" & SYST.PTrim_CStr(2.0002)
        Me.XLon3 = 2.033889
        Me.RLat3.Text = " "
        Me.RLat3a.Text = " "
        Me.RLon3.Text = " "
        Me.RLon3a.Text = " "

        Me.OptClc1.Checked = True
    End Sub

    Private Sub Cmd_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Help.Click
        Help.ShowHelp(Me, Base_Help)
    End Sub


    ''' <summary>
    ''' Same formatting as the first block of Cmd_Clc, so picking the option refreshes row 1 at
    ''' once. Keep the two copies in step.
    ''' </summary>
    Private Sub OptClc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptClc1.Click
        If OptClc1.Checked = True Then
            RLat1.Text = Com_TrStrLat(XLat1)
            RLon1.Text = Com_TrStrLon(XLon1)
            RLat1A.Text = Com_TrStrLatMil(XLat1)
            RLon1a.Text = Com_TrStrLonMil(XLon1)
        End If
    End Sub

    Private Sub OptClc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptClc2.Click
        If OptClc2.Checked = True Then
            Rlat2.Text = Com_TrStrLat(XLat2)
            RLon2.Text = Com_TrStrLon(XLon2)
            ' The multiply and divide by 1,000,000 around SYST.CV_Dble_CLng work at a resolution
            ' of one millionth of a degree.
            RLat2a.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLat2 * 1000000) / 1000000)
            RLon2a.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLon2 * 1000000) / 1000000)
        End If
    End Sub

    Private Sub OptClc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptClc3.Click

        If OptClc3.Checked = True Then

            RLat3.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLat3 * 1000000) / 1000000)
            RLon3.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLon3 * 1000000) / 1000000)
            RLat3a.Text = Com_TrStrLatMil(XLat3)
            RLon3a.Text = Com_TrStrLonMil(XLon3)

        End If

    End Sub

    ''' <summary>
    ''' Repeats each option handler's formatting for every checked row, so results can be refreshed
    ''' after editing inputs without re-clicking an option.
    ''' </summary>
    Private Sub Cmd_Clc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Clc.Click

        If OptClc1.Checked = True Then
            RLat1.Text = Com_TrStrLat(XLat1)
            RLon1.Text = Com_TrStrLon(XLon1)
            RLat1A.Text = Com_TrStrLatMil(XLat1)
            RLon1a.Text = Com_TrStrLonMil(XLon1)
        End If
        If OptClc2.Checked = True Then
            Rlat2.Text = Com_TrStrLat(XLat2)
            RLon2.Text = Com_TrStrLon(XLon2)
            RLat2a.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLat2 * 1000000) / 1000000)
            RLon2a.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLon2 * 1000000) / 1000000)
        End If
        If OptClc3.Checked = True Then
            RLat3.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLat3 * 1000000) / 1000000)
            RLon3.Text = SYST.PTrim_CStr(SYST.CV_Dble_CLng(XLon3 * 1000000) / 1000000)
            RLat3a.Text = Com_TrStrLatMil(XLat3)
            RLon3a.Text = Com_TrStrLonMil(XLon3)
        End If
    End Sub

    Private Sub Lat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lat1.Click

    End Sub

    ''' <summary>
    ''' Only IsNumeric is checked, with no range limit. On failure the AffErreur(1) result goes to
    ''' Gl_ResFicerr, and e.Cancel keeps focus in the box.
    ''' </summary>
    Private Sub Lat1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Lat1.Validating
        If Not IsNumeric(Trim(Lat1.Text)) Then
            Gl_ResFicerr = AffErreur(1)
            e.Cancel = True
            Exit Sub
        End If
        ' With Option Strict Off, the trimmed string converts to Double implicitly, using the
        ' current culture like IsNumeric does.
        XLat1 = Trim(Lat1.Text)
    End Sub


    Private Sub Lon1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Lon1.Validating
        If Not IsNumeric(Trim(Lon1.Text)) Then
            Gl_ResFicerr = AffErreur(1)
            e.Cancel = True
            Exit Sub
        End If
        XLon1 = Trim(Lon1.Text)
    End Sub

    ''' <summary>
    ''' Expects exactly 8 characters as DDMMmmmH: 2 digits of degrees, 2 of minutes, 3 of
    ''' thousandths of a minute, then the hemisphere. Only the length is checked, and Val reads
    ''' non-digits as 0.
    ''' </summary>
    Private Sub Lat2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Lat2.Validating
        Dim Tempo As String
        Tempo = Trim(Lat2.Text)
        If Len(Tempo) <> 8 Then
            Gl_ResFicerr = AffErreur(1)
            e.Cancel = True
            Exit Sub
        End If

        W1 = Val(Mid(Tempo, 1, 2))
        W2 = Val(Mid(Tempo, 3, 2))
        W3 = PVal(Mid(Tempo, 5, 3))
        ' The last field is thousandths of a minute, so it is divided by 60 * 1000. For example,
        ' 222 is 0.222 minutes.
        XLat2 = W1 + W2 / 60 + W3 / 60000

        ' Any final character other than an uppercase N gives a negative latitude.
        If Mid(Tempo, 8, 1) <> "N" Then
            XLat2 = -XLat2
        End If
    End Sub


    ''' <summary>
    ''' Expects exactly 9 characters as DDDMMmmmH, with three degree digits for the range up to 180.
    ''' Any last character but E gives a negative longitude.
    ''' </summary>
    Private Sub Lon2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Lon2.Validating

        Dim Tempo As String
        Tempo = Trim(Lon2.Text)

        If Len(Tempo) <> 9 Then
            Gl_ResFicerr = AffErreur(1)
            e.Cancel = True
            Exit Sub
        End If


        W1 = Val(Mid(Tempo, 1, 3))
        W2 = Val(Mid(Tempo, 4, 2))
        W3 = PVal(Mid(Tempo, 6, 3))
        XLon2 = W1 + W2 / 60 + W3 / 60000

        If Mid(Tempo, 9, 1) <> "E" Then
            XLon2 = -XLon2
        End If
    End Sub

    ''' <summary>
    ''' Accepts the form HD:M:S with H as N or S. The bare letter alone (length 1) is accepted and
    ''' yields 0.
    ''' </summary>
    Private Sub Lat3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Lat3.Validating

        Dim Tempo As String
        Dim LenT As Integer
        Dim I1 As Integer
        Dim Ir1 As Integer

        Tempo = Trim(Lat3.Text)
        LenT = Len(Tempo)

        W1 = 0.0#
        W2 = 0.0#
        W3 = 0.0#

        If Mid(Tempo, 1, 1) <> "N" And Mid(Tempo, 1, 1) <> "S" Then
            GoTo Erreur
        End If
        Ir1 = 1
        If LenT <> 1 Then

            I1 = InStr(2, Tempo, ":")
            If I1 = 0 Then GoTo Erreur
            ' A gap under 2 means the colon directly follows the previous marker, so the field is
            ' empty.
            If I1 - Ir1 < 2 Then GoTo Erreur
            W1 = Val(Mid(Tempo, Ir1 + 1, I1 - 1 - Ir1))
            Ir1 = I1
            If Math.Abs(W1) > 90 Then GoTo Erreur

            ' A colon as the last character leaves no next field to read.
            If I1 = LenT Then GoTo Erreur
            I1 = InStr(Ir1 + 1, Tempo, ":")
            If I1 = 0 Then GoTo Erreur
            If I1 - Ir1 < 2 Then GoTo Erreur

            W2 = Val(Mid(Tempo, Ir1 + 1, I1 - 1 - Ir1))
            Ir1 = I1

            ' Minutes and seconds must lie in 0..60 inclusive. Degrees are only bounded by an
            ' absolute value of 90.
            If W2 < 0 Or Math.Abs(W2) > 60 Then GoTo Erreur

            If I1 = LenT Then GoTo Erreur

            ' The seconds take everything after the second colon.
            W3 = PVal(Mid(Tempo, Ir1 + 1, LenT - Ir1))

            If W3 < 0 Or Math.Abs(W3) > 60 Then GoTo Erreur

        End If

        ' Rounded to millionths of a degree before the sign is applied, so the display rounding in
        ' OptClc3 leaves it unchanged.
        XLat3 = SYST.CV_Dble_CLng((W1 + W2 / 60 + W3 / 3600) * 1000000) / 1000000

        If Mid(Tempo, 1, 1) <> "N" Then
            XLat3 = -XLat3
        End If

        Exit Sub
Erreur:
        Gl_ResFicerr = AffErreur(1)
        e.Cancel = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same parser as Lat3_Validating, but with W or E and degrees up to 180. The error block sits
    ''' first and is skipped by GoTo Debut. Only E stays positive.
    ''' </summary>
    Private Sub Lon3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Lon3.Validating
        Dim Tempo As String
        Dim LenT As Integer
        Dim I1 As Integer
        Dim Ir1 As Integer

        Tempo = Trim(Lon3.Text)
        LenT = Len(Tempo)

        GoTo Debut


Erreur:
        Gl_ResFicerr = AffErreur(1)
        e.Cancel = True
        Exit Sub


Debut:

        W1 = 0.0#
        W2 = 0.0#
        W3 = 0.0#

        If Mid(Tempo, 1, 1) <> "W" And Mid(Tempo, 1, 1) <> "E" Then
            GoTo Erreur
        End If
        Ir1 = 1
        If LenT <> 1 Then

            I1 = InStr(2, Tempo, ":")
            If I1 = 0 Then GoTo Erreur
            If I1 - Ir1 < 2 Then GoTo Erreur
            W1 = Val(Mid(Tempo, Ir1 + 1, I1 - 1 - Ir1))
            Ir1 = I1
            If Math.Abs(W1) > 180 Then GoTo Erreur

            If I1 = LenT Then GoTo Erreur
            I1 = InStr(Ir1 + 1, Tempo, ":")
            If I1 = 0 Then GoTo Erreur
            If I1 - Ir1 < 2 Then GoTo Erreur

            W2 = Val(Mid(Tempo, Ir1 + 1, I1 - 1 - Ir1))
            Ir1 = I1

            If W2 < 0 Or Math.Abs(W2) > 60 Then GoTo Erreur

            If I1 = LenT Then GoTo Erreur

            W3 = PVal(Mid(Tempo, Ir1 + 1, LenT - Ir1))

            If W3 < 0 Or Math.Abs(W3) > 60 Then GoTo Erreur

        End If

        ' For example, "E2:2:2.0002" gives 2 + 2/60 + 2.0002/3600 = 2.033889.
        XLon3 = SYST.CV_Dble_CLng((W1 + W2 / 60 + W3 / 3600) * 1000000) / 1000000

        If Mid(Tempo, 1, 1) <> "E" Then
            XLon3 = -XLon3
        End If

        Exit Sub

    End Sub


End Class
