Imports System.Globalization
Imports System.Threading

''' <summary>
''' The SysFS calls, made as the rest of the program makes them.
''' </summary>
Public Class SysFSTests

    <Fact>
    Public Sub ConvSaisie_ExemplesDuCommentaire()
        Dim Valeur As Double
        Dim FlErr As Integer
        ' 2 + 30/60 + 36/3600 = 2.51. A W hemisphere gives the same magnitude, negative.
        SysFs_Conv_Saisie_Lon("E002:30:36", Valeur, FlErr)
        Assert.Equal(2.51, Valeur)
        SysFs_Conv_Saisie_Lon("W2:30:36", Valeur, FlErr)
        Assert.Equal(-2.51, Valeur)
        ' -(1 + 2/60 + 3.44/3600) is rounded to six decimals, and the comma is accepted. FlErr is
        ' checked only after this valid call.
        SysFs_Conv_Saisie_Lat("S1:2:3,44", Valeur, FlErr)
        Assert.Equal(-1.034289, Valeur)
        Assert.Equal(0, FlErr)
        ' A bare hemisphere letter gives zero, although "N45" is refused.
        SysFs_Conv_Saisie_Lat("N", Valeur, FlErr)
        Assert.Equal(0.0, Valeur)
    End Sub

    <Theory>
    <InlineData(False, "e2:30:36")>
    <InlineData(False, "E2")>
    <InlineData(False, "E:10:20")>
    <InlineData(False, "E2::36")>
    <InlineData(False, "E2:30:")>
    <InlineData(False, "E181:0:0")>
    <InlineData(False, "E2:61:0")>
    <InlineData(False, "E2:30:61")>
    <InlineData(True, "E45:0:0")>
    <InlineData(True, "N45")>
    <InlineData(True, "N:0:0")>
    <InlineData(True, "N1::3")>
    <InlineData(True, "N91:0:0")>
    <InlineData(True, "N45:-1:0")>
    <InlineData(True, "N45:0:-1")>
    Public Sub ConvSaisie_EntreeErronee_ValeurInchangee(ByVal Latitude As Boolean, ByVal Texte As String)
        ' Seeded with 7.5 so the test can show that a refused entry sets FlErr to 1 and leaves the
        ' output untouched. Cases include a lowercase or wrong hemisphere, missing colons, empty
        ' fields, degrees beyond 90 or 180, 61 minutes or seconds, and negative parts.
        Dim Valeur As Double = 7.5
        Dim FlErr As Integer
        If Latitude Then
            SysFs_Conv_Saisie_Lat(Texte, Valeur, FlErr)
        Else
            SysFs_Conv_Saisie_Lon(Texte, Valeur, FlErr)
        End If
        Assert.Equal(1, FlErr)
        Assert.Equal(7.5, Valeur)
    End Sub

    <Fact>
    Public Sub Distances_EnMetres()
        Dim DistM As Double
        ' 0.01 degree of latitude gives 1111.6 m. At latitude 60 the same longitude step gives
        ' 556.6 m, which is 1113.2 m * cos 60.
        SysFs_DistLat_2pts_m(0.01, DistM)
        Assert.Equal(1111.6, DistM, 1)
        SysFs_DistLon_2Pts_m(60.0, 0.01, DistM)
        Assert.Equal(556.6, DistM, 1)
    End Sub

    <Fact>
    Public Sub DWords_EnDegres()
        Dim Sortie As Double
        ' The result takes its sign from the first argument; the magnitude is 1.5 either way.
        Syc_ConfDWDW(-1, 2147483648L, Sortie)
        Assert.Equal(-1.5, Sortie)
        Syc_ConfDWDW(1, 2147483648L, Sortie)
        Assert.Equal(1.5, Sortie)
        ' Longitude and latitude use different scales to reach 90 degrees.
        Assert.Equal(90.0, SysFS_RecupFS_Lon(1073741824L, 0))
        Assert.Equal(90.0, SysFS_RecupFS_Lat(10001750L, 0))
    End Sub

    <Fact>
    Public Sub RechFinEnrChr10_PositionOuZero()
        Dim Pos As Integer
        ' Gives the 1-based position of the first line feed, or 0 when there is none.
        Cv_RechFinEnrChr10("ab" & vbLf & "c" & vbLf, Pos)
        Assert.Equal(3, Pos)
        Cv_RechFinEnrChr10("abc", Pos)
        Assert.Equal(0, Pos)
    End Sub

    <Fact>
    Public Sub TrStr_FormesTexte()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("fr-FR")
        ' The comma of the culture becomes a point in the degrees:minutes:seconds forms.
        Assert.Equal("N45:30:45.0000", Com_TrStrLat(45.5125))
        Assert.Equal("W002:30:36.0000", Com_TrStrLon(-2.51))
        ' Zero is shown in the N hemisphere.
        Assert.Equal("N00:00:00.0000", Com_TrStrLat(0.0))
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Assert.Equal("S45*30.7500'", Com_TrStrLatMil(-45.5125))
        Assert.Equal("E2*30.6000'", Com_TrStrLonMil(2.51))
    End Sub

    ' Two reference points 1000 pixels and 1 degree apart on a 1201 x 1201 bitmap, centre at (600, 600).
    Private Sub DeuxPoints()
        ' With the centre option off, the two reference points drive the framing. West (100,100)
        ' is at 45N 2E and east (1100,1100) is at 44N 3E, so both axes scale at 0.001 degree per
        ' pixel.
        Gl_Tmp_Pro_Chk_CenterCadrage = False
        Gl_Tmp_Pro_HauteurBmpIn = 1201 : Gl_Tmp_Pro_LargeurBmpIn = 1201
        Gl_Tmp_Pro_XCenterTrack = 600 : Gl_Tmp_Pro_YCenterTrack = 600
        Gl_Tmp_Pro_XptOuest = 100 : Gl_Tmp_Pro_YptOuest = 100
        Gl_Tmp_Pro_XptEst = 1100 : Gl_Tmp_Pro_YptEst = 1100
        Gl_Tmp_Pro_LatDecPtOuest = 45 : Gl_Tmp_Pro_LonDecPtOuest = 2
        Gl_Tmp_Pro_LatDecPtEst = 44 : Gl_Tmp_Pro_LonDecPtEst = 3
    End Sub

    Private Sub Proches(ByVal Attendu As Double(), ByVal Obtenu As Double())
        For I As Integer = 0 To Attendu.Length - 1
            Assert.Equal(Attendu(I), Obtenu(I), 6)
        Next
    End Sub

    ''' <summary>
    ''' The fixed order of values compared by Proches.
    ''' </summary>
    Private Function Cadrage() As Double()
        Return {Gl_Tmp_Pro_NWLatDec, Gl_Tmp_Pro_NWLonDec, Gl_Tmp_Pro_SELatDec, Gl_Tmp_Pro_SELonDec, _
                Gl_Tmp_Pro_LatDecCenterTrack, Gl_Tmp_Pro_LonDecCenterTrack, Gl_Tmp_Pro_LatMparPixel, Gl_Tmp_Pro_LonMparPixel}
    End Function

    <Fact>
    Public Sub CalcDimBmp_DeuxPointsPuisCentre()
        DeuxPoints()
        Assert.True(Com_CalcDimBmp_Center())
        ' The NW corner is 100 px beyond the west point: 45 + 0.1 and 2 - 0.1. The SE corner is
        ' 100 px beyond the east point, at 43.9 and 3.1. The centre, 500 px from the west point,
        ' is at 44.5 and 2.5. Latitude metres per pixel is 111319.444 / 1000; longitude is scaled
        ' by cos 44.5.
        Dim Attendu As Double() = {45.1, 1.9, 43.9, 3.1, 44.5, 2.5, 111.319444, 111.319444 * Math.Cos(44.5 * Math.PI / 180)}
        Proches(Attendu, Cadrage())
        ' Centre framing from the same centre and scale gives the same corners, and the
        ' corners as reference points.
        Gl_Tmp_Pro_NWLatDec = 0 : Gl_Tmp_Pro_NWLonDec = 0 : Gl_Tmp_Pro_SELatDec = 0 : Gl_Tmp_Pro_SELonDec = 0
        Gl_Tmp_Pro_Chk_CenterCadrage = True
        Assert.True(Com_CalcDimBmp_Center())
        Proches(Attendu, Cadrage())
        ' The reference points move to the corners, (0,0) and (width - 1, height - 1).
        Assert.Equal({0, 0, 1200, 1200}, {Gl_Tmp_Pro_XptOuest, Gl_Tmp_Pro_YptOuest, Gl_Tmp_Pro_XptEst, Gl_Tmp_Pro_YptEst})
        Proches({45.1, 1.9, 43.9, 3.1}, {Gl_Tmp_Pro_LatDecPtOuest, Gl_Tmp_Pro_LonDecPtOuest, Gl_Tmp_Pro_LatDecPtEst, Gl_Tmp_Pro_LonDecPtEst})
    End Sub

    <Theory>
    <InlineData("LonEgale")>
    <InlineData("XEgal")>
    <InlineData("XInverse")>
    <InlineData("YEgal")>
    <InlineData("YInverse")>
    <InlineData("LatInverse")>
    Public Sub CalcDimBmp_PointsSansCadrage_False(ByVal Defaut As String)
        ' Each case breaks one rule: equal longitudes, equal or inverted X, equal or inverted Y,
        ' or an east latitude not below the west one. The outputs are seeded with -1 to show that
        ' a False result writes none of them.
        DeuxPoints()
        Select Case Defaut
            Case "LonEgale" : Gl_Tmp_Pro_LonDecPtEst = 2
            Case "XEgal" : Gl_Tmp_Pro_XptEst = 100
            Case "XInverse" : Gl_Tmp_Pro_XptOuest = 1150
            Case "YEgal" : Gl_Tmp_Pro_YptEst = 100
            Case "YInverse" : Gl_Tmp_Pro_YptOuest = 1150
            Case "LatInverse" : Gl_Tmp_Pro_LatDecPtEst = 45
        End Select
        Gl_Tmp_Pro_NWLatDec = -1 : Gl_Tmp_Pro_NWLonDec = -1 : Gl_Tmp_Pro_SELatDec = -1 : Gl_Tmp_Pro_SELonDec = -1
        Gl_Tmp_Pro_LatDecCenterTrack = -1 : Gl_Tmp_Pro_LonDecCenterTrack = -1 : Gl_Tmp_Pro_LatMparPixel = -1 : Gl_Tmp_Pro_LonMparPixel = -1
        Assert.False(Com_CalcDimBmp_Center())
        Assert.Equal({-1.0, -1.0, -1.0, -1.0, -1.0, -1.0, -1.0, -1.0}, Cadrage())
    End Sub

End Class
