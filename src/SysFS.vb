''' <summary>
''' Converts geographic coordinates between typed hemisphere-plus-degrees:minutes:seconds text,
''' signed decimal degrees and pairs of 32-bit words. It also turns degree differences into metres
''' and formats decimal degrees back into text. The two parsers return an error flag and a signed
''' decimal value, and the formatters produce text in the same colon-separated layout.
''' Com_CalcDimBmp_Center works only on module-level Gl_Tmp_Pro_ globals: it reads the bitmap size,
''' pixel positions and reference coordinates, and writes the corner coordinates and derived scales
''' back into them. A factor of 111319.444 metres per degree links pixel scales to degree spans.
''' </summary>
Module SysFS

    Public Sub SysFs_Conv_Saisie_Lon(ByRef WIn As String, _
                                     ByRef LonDec As Double, _
                                     ByRef FlErr As Integer)
        'fonction : convertit une saisie en double
        'In       : WIn    : mot a convertir
        'In/Out   : LonDec : valeur convertie en double
        'out      : FlEr : true si erreur
        Dim V1 As String
        Dim Lg1 As Integer
        Dim pt As Integer
        Dim W1, W2, W3 As Double
        Dim wl As Integer
        ' Cleared first so that every path reaching the final computation reports success; the
        ' error path sets it to 1 and leaves LonDec untouched.
        FlErr = 0
        'début traitement
        V1 = Trim(WIn)
        Lg1 = Len(V1)
        ' A single-pass block: Exit Do jumps straight to the conversion, while a GoTo MsgErr skips
        ' it.
        Do
            W1 = 0
            W2 = 0
            W3 = 0

            If Mid(V1, 1, 1) <> "W" And Mid(V1, 1, 1) <> "E" Then GoTo MsgErr
            wl = 1
            ' A bare hemisphere letter, such as "E", leaves all three parts at zero and yields 0.
            If Lg1 = 1 Then Exit Do
            pt = InStr(2, V1, ":", CompareMethod.Binary)
            ' (pt - wl) < 2 rejects an empty degree field; in "E:30:00" the colon is at 2 and wl
            ' is 1.
            If pt = 0 OrElse (pt - wl) < 2 Then GoTo MsgErr
            W1 = Val(Mid(V1, wl + 1, pt - 1 - wl))
            wl = pt
            ' Val reads only the leading number of the field, and Abs lets a signed degree value
            ' through as long as its magnitude is at most 180.
            If Math.Abs(W1) > 180 Then GoTo MsgErr
            ' A colon in the last position would leave no minutes field.
            If pt = Lg1 Then GoTo MsgErr

            pt = InStr(wl + 1, V1, ":", CompareMethod.Binary)
            If pt = 0 OrElse (pt - wl) < 2 Then GoTo MsgErr
            W2 = Val(Mid(V1, wl + 1, pt - 1 - wl))
            wl = pt
            ' Minutes must lie in 0..60, with 60 itself accepted; seconds are checked the same way
            ' below.
            If W2 < 0 Or Math.Abs(W2) > 60 Then GoTo MsgErr
            If pt = Lg1 Then GoTo MsgErr

            W3 = PVal(Mid(V1, wl + 1, Lg1 - wl))
            If W3 < 0 Or Math.Abs(W3) > 60 Then GoTo MsgErr

            Exit Do
        Loop While False
        ' The parts are combined and then scaled by 1000000, passed through CV_Dble_CLng and
        ' divided back; for "E002:30:36", 2 + 30/60 + 36/3600 = 2.51.
        LonDec = CV_Dble_CLng((W1 + W2 / 60 + W3 / 3600) * 1000000) / 1000000
        ' Only W or E get this far, so west values come out negative: "W002:30:36" gives -2.51.
        If Mid(V1, 1, 1) <> "E" Then LonDec = -LonDec
        Exit Sub

MsgErr:
        FlErr = 1
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same parsing as the longitude version, except that it expects N or S, caps degrees at 90 and
    ''' negates for S.
    ''' </summary>
    Public Sub SysFS_Conv_Saisie_Lat(ByRef WIn As String, _
                                     ByRef LatDec As Double, _
                                     ByRef FlErr As Integer)
        Dim V1 As String
        Dim Lg1 As Integer
        Dim pt As Integer
        Dim W1, W2, W3 As Double
        Dim wl As Integer
        FlErr = 0


        'début traitement
        V1 = Trim(WIn)
        Lg1 = Len(V1)
        Do
            W1 = 0
            W2 = 0
            W3 = 0

            If Mid(V1, 1, 1) <> "N" And Mid(V1, 1, 1) <> "S" Then GoTo MsgErr
            wl = 1
            If Lg1 = 1 Then Exit Do
            pt = InStr(2, V1, ":", CompareMethod.Binary)
            If pt = 0 OrElse (pt - wl) < 2 Then GoTo MsgErr
            W1 = Val(Mid(V1, wl + 1, pt - 1 - wl))
            wl = pt
            If Math.Abs(W1) > 90 Then GoTo MsgErr
            If pt = Lg1 Then GoTo MsgErr

            pt = InStr(wl + 1, V1, ":", CompareMethod.Binary)
            If pt = 0 OrElse (pt - wl) < 2 Then GoTo MsgErr
            W2 = Val(Mid(V1, wl + 1, pt - 1 - wl))
            wl = pt
            If W2 < 0 Or Math.Abs(W2) > 60 Then GoTo MsgErr
            If pt = Lg1 Then GoTo MsgErr

            W3 = PVal(Mid(V1, wl + 1, Lg1 - wl))
            If W3 < 0 Or Math.Abs(W3) > 60 Then GoTo MsgErr

            Exit Do
        Loop While False
        LatDec = CV_Dble_CLng((W1 + W2 / 60 + W3 / 3600) * 1000000) / 1000000
        If Mid(V1, 1, 1) <> "N" Then LatDec = -LatDec
        Exit Sub

MsgErr:
        FlErr = 1
        Exit Sub
    End Sub

    Public Sub SysFs_DistLat_2pts_m(ByRef DifLat As Double, ByRef DistM As Double)
        ' 111164.75 metres per degree of latitude difference, keeping the sign of DifLat; 0.01
        ' degree gives 1111.6475 m.
        DistM = 111164.75 * DifLat
    End Sub

    Public Sub SysFs_DistLon_2Pts_m(ByRef lat As Double, _
                                    ByRef DifLon As Double, _
                                    ByRef DistM As Double)
        ' One degree of longitude shrinks with the cosine of the latitude; at lat 60 the cosine is
        ' 0.5, so 1 degree gives 55659.722 m.
        DistM = 111319.444 * DifLon * Math.Cos(lat * Math.PI / 180)
    End Sub

    Public Sub Syc_ConfDWDW(ByRef DWHI As Long, _
                            ByRef DWLO As Long, _
                            ByRef OutDbl As Double)
        'converti un DWORD high low en un double
        Dim Part2 As Double
        ' The low word becomes a fraction of 2^32. For a negative high word it is subtracted, so
        ' DWHI = -1 and DWLO = 2^31 give -1.5.
        Part2 = DWLO / 4294967296.0#
        If DWHI < 0 Then
            OutDbl = DWHI - Part2
        Else
            OutDbl = DWHI + Part2
        End If


    End Sub

    Public Function SysFS_RecupFS_Lon(ByRef DWHI As Long, _
                                      ByRef DWLO As Long) As Double
        Dim Ent1 As Double
        Call SysFS.Syc_ConfDWDW(DWHI, DWLO, Ent1)
        ' A full 2^32 units maps to 360 degrees; DWHI = 2^30 with DWLO = 0 gives 90.
        SysFS_RecupFS_Lon = Ent1 / 4294967296.0# * 360.0#
    End Function

    Public Function SysFS_RecupFS_Lat(ByRef DWHI As Long, _
                                      ByRef DWLO As Long) As Double
        Dim Ent1 As Double
        Call SysFS.Syc_ConfDWDW(DWHI, DWLO, Ent1)
        ' 10001750 units map to 90 degrees; DWHI = 10001750 with DWLO = 0 gives exactly 90.
        SysFS_RecupFS_Lat = Ent1 / 10001750.0# * 90.0#
    End Function

    Public Sub Cv_RechFinEnrChr10(ByRef InEnr As String, ByRef PosFin As Integer)
        ' Gives the 1-based position of the first line feed, or 0 when there is none.
        PosFin = InStr(1, InEnr, vbLf, CompareMethod.Binary)
    End Sub

    ''' <summary>
    ''' Builds hemisphere, two-digit degrees, minutes and seconds to four decimals. If
    ''' Mth_PartEnt(12.5) is 12, -12.5 leaves 1800 seconds, i.e. 30 minutes and 0 seconds, giving
    ''' "S12:30:00.0000".
    ''' </summary>
    Public Function Com_TrStrLat(ByRef Lat As Double) As String
        Dim Lt As Double
        Dim Ent1 As Integer
        Dim EntrLat As Integer
        Dim Reste As Double
        Dim SigneLat As Short
        Dim LTmp As String
        Dim Pt As Short
        Lt = Math.Abs(Lat)
        ' Sign returns 0 for zero, so 0 is written with N.
        SigneLat = System.Math.Sign(Lat)
        Ent1 = Mth_PartEnt(Lt)
        Reste = (Lt - Ent1) * 3600
        EntrLat = Mth_PartEnt(Reste / 60)
        Reste = Reste - EntrLat * 60
        If SigneLat = -1 Then
            LTmp = "S"
        Else
            LTmp = "N"
        End If
        LTmp = LTmp & _
                String.Format("{0:00}", Ent1) & ":" & _
                String.Format("{0:00}", EntrLat) & ":" & _
                String.Format("{0:00.0000}", Reste)
        ' String.Format uses the current culture's separator; a comma is turned into a dot so the
        ' text stays readable by Val, which only accepts a dot.
        Pt = InStr(1, LTmp, ",", CompareMethod.Text)
        If Pt Then Mid(LTmp, Pt, 1) = "."
        Com_TrStrLat = LTmp
    End Function
    ''' <summary>
    ''' Same layout as Com_TrStrLat, but with three-digit degrees and W for negative values, E for
    ''' zero or positive.
    ''' </summary>
    Public Function Com_TrStrLon(ByRef Lon As Double) As String
        Dim Lt As Double
        Dim Ent1 As Integer
        Dim EntrLon As Integer
        Dim Reste As Double
        Dim SigneLon As Short
        Dim LTmp As String
        Dim Pt As Short
        Lt = Math.Abs(Lon)
        SigneLon = System.Math.Sign(Lon)

        'Calcul Lon
        Ent1 = Mth_PartEnt(Lt)
        Reste = (Lt - Ent1) * 3600
        EntrLon = Mth_PartEnt(Reste / 60)
        Reste = Reste - EntrLon * 60
        If SigneLon = -1 Then
            LTmp = "W"
        Else
            LTmp = "E"
        End If
        LTmp = LTmp & _
                String.Format("{0:000}", Ent1) & ":" & _
                String.Format("{0:00}", EntrLon) & ":" & _
                String.Format("{0:00.0000}", Reste)
        Pt = InStr(1, LTmp, ",", CompareMethod.Text)
        If Pt Then Mid(LTmp, Pt, 1) = "."
        Com_TrStrLon = LTmp
    End Function
    Public Function Com_TrStrLonMil(ByRef Lon As Double) As String
        Dim Lt As Double
        Dim Ent1 As Integer
        Dim EntrLon As Double
        Dim Reste As Double
        Dim SigneLon As Short
        Dim LTmp As String
        ' Works in total minutes; -2.5 gives Lt = 150.
        Lt = Math.Abs(Lon) * 60
        SigneLon = System.Math.Sign(Lon)

        ' Mod on a Double keeps the fractional remainder minutes (30 here), so the subtraction
        ' below leaves an exact multiple of 60 and Ent1 becomes 2.
        EntrLon = Lt Mod 60
        Ent1 = CInt((Lt - EntrLon) / 60)
        Reste = Lt - Ent1 * 60
        ' Borrows a degree if the rounding in CInt ever leaves negative minutes, keeping Reste
        ' within 0..60.
        If Reste < 0 Then Reste = Reste + 60 : Ent1 = Ent1 - 1

        LTmp = ""
        If SigneLon = -1 Then
            LTmp = LTmp & "W"
        Else
            LTmp = LTmp & "E"
        End If
        ' Produces degrees and decimal minutes, such as "W2*30.0000'". Unlike Com_TrStrLon, the
        ' decimal separator is left as the current culture writes it.
        LTmp = LTmp & _
                String.Format("{0:##0}", Ent1) & "*" & _
                String.Format("{0:#0.0000}", Reste) & "'"
        Com_TrStrLonMil = LTmp
    End Function
    ''' <summary>
    ''' Latitude counterpart of Com_TrStrLonMil, using N or S as the prefix.
    ''' </summary>
    Public Function Com_TrStrLatMil(ByRef Lat As Double) As String
        Dim Lt As Double
        Dim Ent1 As Integer
        Dim EntrLat As Double
        Dim Reste As Double
        Dim SigneLat As Short
        Dim LTmp As String
        Lt = Math.Abs(Lat) * 60
        SigneLat = System.Math.Sign(Lat)

        EntrLat = Lt Mod 60
        Ent1 = CInt((Lt - EntrLat) / 60)
        Reste = Lt - Ent1 * 60
        If Reste < 0 Then Reste = Reste + 60 : Ent1 = Ent1 - 1

        If SigneLat = -1 Then
            LTmp = "S"
        Else
            LTmp = "N"
        End If
        LTmp = LTmp & _
                String.Format("{0:##0}", Ent1) & "*" & _
                String.Format("{0:#0.0000}", Reste) & "'"
        Com_TrStrLatMil = LTmp
    End Function
    ''' <summary>
    ''' In center mode it frames the bitmap around a known center point and metres-per-pixel scales.
    ''' Otherwise it extrapolates the frame from two reference pixels with known coordinates, then
    ''' derives the center and scales. It returns False, leaving the globals as they were, when the
    ''' reference points are unusable.
    ''' </summary>
    Public Function Com_CalcDimBmp_Center() As Boolean
        Dim FlCalculOK As Boolean
        FlCalculOK = True
        'recup des coordonnees dans des variables 
        If Gl_Tmp_Pro_Chk_CenterCadrage Then
            'NoOUest to New center
            'first pt is the center
            Gl_Tmp_Pro_NWLatDec = Gl_Tmp_Pro_LatDecCenterTrack + Gl_Tmp_Pro_YCenterTrack * Gl_Tmp_Pro_LatMparPixel / 111319.444
            ' The south edge lies HauteurBmpIn - 1 rows below the north edge; with 1 m per pixel
            ' and 1001 rows that is 1000 / 111319.444, about 0.008983 degrees.
            Gl_Tmp_Pro_SELatDec = Gl_Tmp_Pro_NWLatDec - (Gl_Tmp_Pro_HauteurBmpIn - 1) * Gl_Tmp_Pro_LatMparPixel / 111319.444
            ' Metres per degree of longitude are reduced by the cosine of the center latitude, as
            ' in SysFs_DistLon_2Pts_m.
            Gl_Tmp_Pro_NWLonDec = Gl_Tmp_Pro_LonDecCenterTrack - Gl_Tmp_Pro_XCenterTrack * Gl_Tmp_Pro_LonMparPixel / (111319.444 * Math.Cos(Gl_Tmp_Pro_LatDecCenterTrack * Math.PI / 180))
            Gl_Tmp_Pro_SELonDec = Gl_Tmp_Pro_NWLonDec + (Gl_Tmp_Pro_LargeurBmpIn - 1) * Gl_Tmp_Pro_LonMparPixel / (111319.444 * Math.Cos(Gl_Tmp_Pro_LatDecCenterTrack * Math.PI / 180))

            ' The corners are stored as the reference points, so a later call in the other mode,
            ' with XO = YO = 0, reproduces this same frame.
            Gl_Tmp_Pro_XptOuest = 0
            Gl_Tmp_Pro_YptOuest = 0
            Gl_Tmp_Pro_XptEst = Gl_Tmp_Pro_LargeurBmpIn - 1
            Gl_Tmp_Pro_YptEst = Gl_Tmp_Pro_HauteurBmpIn - 1
            Gl_Tmp_Pro_LatDecPtOuest = Gl_Tmp_Pro_NWLatDec
            Gl_Tmp_Pro_LonDecPtOuest = Gl_Tmp_Pro_NWLonDec
            Gl_Tmp_Pro_LatDecPtEst = Gl_Tmp_Pro_SELatDec
            Gl_Tmp_Pro_LonDecPtEst = Gl_Tmp_Pro_SELonDec
        Else
            Dim XO As Double
            Dim YO As Double
            Dim XE As Double
            Dim YE As Double
            Dim LaT1 As Double
            Dim Lon1 As Double
            Dim LaT2 As Double
            Dim Lon2 As Double
            XO = Gl_Tmp_Pro_XptOuest
            YO = Gl_Tmp_Pro_YptOuest
            XE = Gl_Tmp_Pro_XptEst
            YE = Gl_Tmp_Pro_YptEst
            LaT1 = Gl_Tmp_Pro_LatDecPtOuest
            Lon1 = Gl_Tmp_Pro_LonDecPtOuest
            LaT2 = Gl_Tmp_Pro_LatDecPtEst
            Lon2 = Gl_Tmp_Pro_LonDecPtEst

            ' The west point must lie left of and above the east point both in pixels and in
            ' coordinates. These checks also keep XE - XO and YE - YO from being zero in the
            ' divisions below.
            If Lon1 >= Lon2 Or XO >= XE Then
                FlCalculOK = False
            ElseIf YO = YE Then 'pas un axe recta !!
                FlCalculOK = False
            ElseIf YO > YE Then  'sens de lecture 
                FlCalculOK = False
            ElseIf LaT1 <= LaT2 Then
                FlCalculOK = False
            Else
                ' Extends the latitude-per-row rate upward by YO rows; LaT1 = 45, LaT2 = 44, YO =
                ' 100 and YE = 1100 give 0.001 degree per row, so NW = 45.1.
                Gl_Tmp_Pro_NWLatDec = LaT1 + Math.Abs(LaT1 - LaT2) * YO / Math.Abs(YE - YO)
                Gl_Tmp_Pro_SELatDec = Gl_Tmp_Pro_NWLatDec - _
                                        Math.Abs(LaT2 - LaT1) * _
                                        (Gl_Tmp_Pro_HauteurBmpIn - 1) / Math.Abs(YE - YO)

                ' The same extrapolation runs leftward along X for longitude.
                Gl_Tmp_Pro_NWLonDec = Lon1 - Math.Abs(Lon1 - Lon2) * XO / Math.Abs(XE - XO)
                Gl_Tmp_Pro_SELonDec = Gl_Tmp_Pro_NWLonDec + Math.Abs(Lon2 - Lon1) * _
                                        (Gl_Tmp_Pro_LargeurBmpIn - 1) / Math.Abs(XE - XO)

                ' The center is interpolated at its pixel position. The bitmap needs at least two
                ' pixels in each direction, because spans are divided by size minus one.
                Gl_Tmp_Pro_LatDecCenterTrack = Gl_Tmp_Pro_NWLatDec - _
                                                (Gl_Tmp_Pro_NWLatDec - Gl_Tmp_Pro_SELatDec) * _
                                                 Gl_Tmp_Pro_YCenterTrack / (Gl_Tmp_Pro_HauteurBmpIn - 1)

                Gl_Tmp_Pro_LonDecCenterTrack = Gl_Tmp_Pro_NWLonDec + _
                                                (Gl_Tmp_Pro_SELonDec - Gl_Tmp_Pro_NWLonDec) * _
                                                 Gl_Tmp_Pro_XCenterTrack / (Gl_Tmp_Pro_LargeurBmpIn - 1)

                ' Inverts the center-mode formulas, turning the degree span back into metres per
                ' pixel.
                Gl_Tmp_Pro_LatMparPixel = Math.Abs((Gl_Tmp_Pro_NWLatDec - Gl_Tmp_Pro_SELatDec)) * _
                    111319.444 / (Gl_Tmp_Pro_HauteurBmpIn - 1)
                Gl_Tmp_Pro_LonMparPixel = Math.Abs((Gl_Tmp_Pro_NWLonDec - Gl_Tmp_Pro_SELonDec)) * _
                    (111319.444 * Math.Cos(Gl_Tmp_Pro_LatDecCenterTrack * Math.PI / 180)) / (Gl_Tmp_Pro_LargeurBmpIn - 1)

            End If
        End If
        Return FlCalculOK
    End Function
End Module
