Imports System.Globalization
Imports System.Threading

''' <summary>
''' The window as Sub Main builds it, used through its boxes, options and buttons. A box
''' is validated by moving the focus out of it, as leaving it does. Under Mono a message box is a
''' form of Application.OpenForms: a timer reads its text and presses OK, so no test waits on it.
''' </summary>
Public Class FenetreTests
    Implements IDisposable

    Private ReadOnly Messages As New List(Of String)
    Private WithEvents Fermeur As New Windows.Forms.Timer With {.Interval = 50}
    Private F As Frm_CLL1

    ''' <summary>
    ''' Sets the culture before building the form, because the presets appear in the current
    ''' culture's notation: under fr-FR, Lat1 shows "1,12345". Base_Erreur is resolved from the test
    ''' assembly's base directory, so the error messages are read from that copy of Erreur.ini.
    ''' </summary>
    Private Sub Ouvrir(ByVal Culture As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(Culture)
        ' As Sub Main does.
        Base_Erreur = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Erreur.ini")
        Gl_Ini_Language = "EN"
        ' The globals are set before the form is built, as Sub Main sets them before
        ' Application.Run.
        F = New Frm_CLL1
        F.Show()
        ' Started after Show, so every 50 ms tick can close a message box raised while the form is
        ' open.
        Fermeur.Start()
    End Sub

    ''' <summary>
    ''' Putting the focus in the box and then moving it to Cmd_Clc runs the box's leave validation.
    ''' After a refused entry the focus stays in the box.
    ''' </summary>
    Private Sub Saisir(ByVal Boite As TextBox, ByVal Texte As String)
        Boite.Focus()
        Boite.Text = Texte
        F.Cmd_Clc.Focus()
    End Sub

    ''' <summary>
    ''' Closes at most one message box per tick. It reads the text from the box's private
    ''' msgbox_text field, then sets DialogResult to OK, which ends the modal loop.
    ''' </summary>
    Private Sub Fermeur_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Fermeur.Tick
        For Each Boite As Form In Application.OpenForms
            If Boite.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Boite.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Boite)))
                Boite.DialogResult = DialogResult.OK
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' xUnit builds one instance per test and disposes it afterwards, so each test gets a fresh
    ''' form and timer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If F IsNot Nothing Then F.Dispose()
        Fermeur.Dispose()
    End Sub

    <Fact>
    Public Sub Demarrage_PresetsDansLaCultureCourante()
        Ouvrir("fr-FR")
        Assert.Equal({"1,12345", "1,12345", "0011222N", "00011222E", "N1:1:1,0001", "E2:2:2,0002"}, _
                     {F.Lat1.Text, F.Lon1.Text, F.Lat2.Text, F.Lon2.Text, F.Lat3.Text, F.Lon3.Text})
        Assert.True(F.OptClc1.Checked)
        ' Entries in that culture's notation are read back.
        Saisir(F.Lat1, F.Lat1.Text)
        ' A comma decimal in fr-FR is accepted. Lat1 is retyped with its own preset, so RLat1 is
        ' 1.12345 degrees: 0.12345 * 60 = 7.407 minutes, and 0.407 * 60 = 24.42 seconds.
        Saisir(F.Lat3, "N1:2:3,44")
        F.Cmd_Clc.PerformClick()
        Assert.Equal("N01:07:24.4200", F.RLat1.Text)
        F.OptClc3.PerformClick()
        ' 1 + 2/60 + 3.44/3600 = 1.0342889, rounded to six decimals and shown with the culture's
        ' comma.
        Assert.Equal("1,034289", F.RLat3.Text)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Option1_DegresDecimaux_Calculer()
        Ouvrir("en-US")
        Saisir(F.Lat1, "45.5125")
        Saisir(F.Lon1, "-2.51")
        F.Cmd_Clc.PerformClick()
        ' 0.5125 * 60 = 30.75 minutes, and 0.75 * 60 = 45 seconds. For -2.51, W is used and 0.51 *
        ' 60 = 30.6 minutes. Longitude degrees are padded to three digits in the first form only.
        Assert.Equal({"N45:30:45.0000", "W002:30:36.0000", "N45*30.7500'", "W2*30.6000'"}, _
                     {F.RLat1.Text, F.RLon1.Text, F.RLat1A.Text, F.RLon1a.Text})
        ' Only the selected option's results are shown.
        Assert.Equal(" ", F.Rlat2.Text)
        Assert.Equal(" ", F.RLat3.Text)
    End Sub

    <Fact>
    Public Sub Option2_DegresMinutesMilliemes()
        Ouvrir("en-US")
        ' The Lat2 format is seven digits plus a hemisphere letter: 45 degrees and 30.750 minutes,
        ' which gives 45.5125. Lon2 uses eight digits; W makes the result negative.
        Saisir(F.Lat2, "4530750N")
        Saisir(F.Lon2, "00230600W")
        F.OptClc2.PerformClick()
        Assert.Equal({"N45:30:45.0000", "W002:30:36.0000", "45.5125", "-2.51"}, _
                     {F.Rlat2.Text, F.RLon2.Text, F.RLat2a.Text, F.RLon2a.Text})
    End Sub

    <Fact>
    Public Sub Option3_HemisphereDegresMinutesSecondes()
        Ouvrir("en-US")
        Saisir(F.Lat3, "N1:2:3.44")
        Saisir(F.Lon3, "W2:30:36")
        F.OptClc3.PerformClick()
        ' 2 + 3.44/60 = 2.0573 minutes.
        Assert.Equal({"1.034289", "-2.51", "N1*2.0573'", "W2*30.6000'"}, _
                     {F.RLat3.Text, F.RLon3.Text, F.RLat3a.Text, F.RLon3a.Text})
    End Sub

    <Fact>
    Public Sub SaisieErronee_MessageDuFichierEtValeurGardee()
        Ouvrir("en-US")
        ' The text comes from Erreur.ini under the EN language. Because the value is refused,
        ' calculating afterwards still gives the result of the preset 1.12345.
        Saisir(F.Lat1, "abc")
        Assert.Equal({"(1) Wrong entry: check the value and its format."}, Messages)
        Assert.Equal(CShort(MsgBoxResult.Ok), Gl_ResFicerr)
        Assert.Same(F.Lat1, F.ActiveControl)
        F.Cmd_Clc.PerformClick()
        Assert.Equal("N01:07:24.4200", F.RLat1.Text)
    End Sub

    ''' <summary>
    ''' Each rule of the box validators: the entry is refused once, the focus stays, and the option
    ''' still shows the preset value.
    ''' </summary>
    <Theory>
    <InlineData("Lat2", "011222N", 2)>
    <InlineData("Lon2", "0011222E", 2)>
    <InlineData("Lat3", "E1:2:3", 3)>
    <InlineData("Lat3", "N12", 3)>
    <InlineData("Lat3", "N1::3", 3)>
    <InlineData("Lat3", "N1:2:", 3)>
    <InlineData("Lat3", "N91:0:0", 3)>
    <InlineData("Lat3", "N1:61:0", 3)>
    <InlineData("Lon3", "N2:30:36", 3)>
    <InlineData("Lon3", "W:30:36", 3)>
    <InlineData("Lon3", "W181:0:0", 3)>
    <InlineData("Lon3", "W2:30:61", 3)>
    Public Sub SaisieErronee_ChaqueRegle(ByVal Nom As String, ByVal Texte As String, ByVal OptionNo As Integer)
        Ouvrir("en-US")
        ' Searches nested containers too and takes the first control with that name.
        Dim Boite As TextBox = CType(F.Controls.Find(Nom, True)(0), TextBox)
        Dim Opt As RadioButton = CType(F.Controls.Find("OptClc" & OptionNo, True)(0), RadioButton)
        Opt.PerformClick()
        ' Captures the results shown for options 2 and 3 before the bad entry, so the test can
        ' show that the entry changed none of them.
        Dim Avant As String = F.RLat2a.Text & F.RLon2a.Text & F.RLat3.Text & F.RLon3.Text
        Saisir(Boite, Texte)
        Assert.Single(Messages)
        Assert.Same(Boite, F.ActiveControl)
        F.Cmd_Clc.PerformClick()
        Assert.Equal(Avant, F.RLat2a.Text & F.RLon2a.Text & F.RLat3.Text & F.RLon3.Text)
    End Sub

    <Fact>
    Public Sub Quitter_FermeLaFenetre()
        Ouvrir("en-US")
        ' Closing a form opened with Show disposes it.
        F.Cmd_Cancel.PerformClick()
        Assert.True(F.IsDisposed)
    End Sub

End Class
