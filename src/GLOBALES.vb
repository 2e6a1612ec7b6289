Module GLOBALES

    ' Language prefix of the error-message keys, and the files the program reads.
    Public Gl_Ini_Language As String
    Public Base_Erreur As String
    Public Base_Help As String
    ' What AffErreur returned last.
    Public Gl_ResFicerr As Short

    ' Framing of a bitmap, read and written by Com_CalcDimBmp_Center: pixels, degrees, and metres
    ' per pixel.
    Public Gl_Tmp_Pro_Chk_CenterCadrage As Boolean
    Public Gl_Tmp_Pro_HauteurBmpIn, Gl_Tmp_Pro_LargeurBmpIn As Integer
    Public Gl_Tmp_Pro_XptOuest, Gl_Tmp_Pro_YptOuest, Gl_Tmp_Pro_XptEst, Gl_Tmp_Pro_YptEst As Integer
    Public Gl_Tmp_Pro_XCenterTrack, Gl_Tmp_Pro_YCenterTrack As Integer
    Public Gl_Tmp_Pro_NWLatDec, Gl_Tmp_Pro_NWLonDec, Gl_Tmp_Pro_SELatDec, Gl_Tmp_Pro_SELonDec As Double
    Public Gl_Tmp_Pro_LatDecCenterTrack, Gl_Tmp_Pro_LonDecCenterTrack As Double
    Public Gl_Tmp_Pro_LatDecPtOuest, Gl_Tmp_Pro_LonDecPtOuest As Double
    Public Gl_Tmp_Pro_LatDecPtEst, Gl_Tmp_Pro_LonDecPtEst As Double
    Public Gl_Tmp_Pro_LatMparPixel, Gl_Tmp_Pro_LonMparPixel As Double

    Public Sub Main()
        Base_Erreur = Path.Combine(Application.StartupPath, "Erreur.ini")
        Gl_Ini_Language = "EN"
        Application.Run(New Frm_CLL1)
    End Sub

End Module
