' Drives Form1 through its buttons and checks what the user sees: the checked file list, the
' choice buttons, the .dat files from step 2, the saved settings and the info screen. Most tests
' build a fresh folder of ASC files and run step 1 through Form_mit_Liste. Message boxes and the
' folder dialog are answered by the timer in Meldungen, and the tests compare the texts it
' returns. Full program starts go through Programm_Starten. The thread culture is put back in
' Finally so that later tests do not inherit it.
Imports System.Globalization
Imports System.Threading

Public Class Form1Tests

    <Fact>
    Public Sub Start_zeigt_Form1_mit_Trennzeichen_Fehlerbehandlung_und_Einstellungen()
        Dim Kultur As CultureInfo = Thread.CurrentThread.CurrentCulture

        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        ' Set before the start so that the test can check the value that Form1 reads back into
        ' TBDat.
        ASC_to_Desti.My.MySettings.Default.DatPfad = "\Karten\"
        Try
            Programm_Starten(Sub(F)
                                 Assert.IsType(Of ASC_to_Desti.Form1)(F)
                                 Assert.Equal(","c, F.Seperator)
                                 Assert.Equal("\Karten\", F.TBDat.Text)
                                 ' Raising a thread exception must show a message box whose text
                                 ' contains "Fehler"; Meldungen closes that box and returns its
                                 ' text.
                                 Assert.Contains("Fehler", Meldungen(Sub() Application.OnThreadException(New Exception("Test"))))
                             End Sub)
        Finally
            Thread.CurrentThread.CurrentCulture = Kultur
        End Try
    End Sub

    <Fact>
    Public Sub Ordnerwahl_setzt_den_Pfad_sperrt_Schritt2_und_leert_die_Liste()
        Dim Ordner As String = ASC_Ordner()

        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            ' When the folder dialog opens, the timer in Meldungen presses OK, so this path
            ' becomes the dialog's result.
            F.FBD.SelectedPath = Ordner
            Meldungen(Sub() F.BASCPfad.PerformClick())
            Assert.Equal(Ordner, F.TBASC.Text)
            ' A new folder makes the old list stale, so step 2 is locked until step 1 runs again.
            Assert.False(F.GB3.Enabled)
            Assert.Equal(0, F.CLB.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Schritt1_listet_die_ASC_Dateien_alle_gewaehlt()
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            ' Sorted, because the test does not rely on the list's order; Notiz.txt must not
            ' appear.
            Assert.Equal(New String() {"AT_blitzer.asc", "Berlin.asc", "DE-m_Blitzer.asc"}, F.CLB.Items.Cast(Of String)().OrderBy(Function(N) N))
            Assert.Equal(3, F.CLB.CheckedItems.Count)
            Assert.True(F.GB3.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Schritt1_zeigt_den_Fehler_bei_leerem_Pfad()
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            F.TBASC.Text = ""
            ' Exactly one message box, and the list stays empty.
            Assert.Single(Meldungen(Sub() F.BSchritt1.PerformClick()))
            Assert.Equal(0, F.CLB.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Auswahlknoepfe_waehlen_alle_keine_feste_und_blitzer()
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            Dim Gewaehlt As Func(Of String()) = Function() F.CLB.CheckedItems.Cast(Of String)().OrderBy(Function(N) N).ToArray()

            F.BKeine.PerformClick()
            Assert.Empty(Gewaehlt())
            F.BNurFeste.PerformClick()
            ' Going by these expectations, AT_blitzer.asc, with its lower-case "blitzer", counts
            ' as fixed, and only DE-m_Blitzer.asc counts as Blitzer.
            Assert.Equal(New String() {"AT_blitzer.asc", "Berlin.asc"}, Gewaehlt())
            F.BAlle.PerformClick()
            Assert.Equal(3, Gewaehlt().Length)
            F.BNurBlitzer.PerformClick()
            Assert.Equal(New String() {"DE-m_Blitzer.asc"}, Gewaehlt())
        End Using
    End Sub

    <Fact>
    Public Sub Schritt2_schreibt_eine_Dat_je_Datei_und_meldet_die_POIs()
        Dim Kultur As CultureInfo = Thread.CurrentThread.CurrentCulture

        ' Under a comma culture, so that the separator that Form1_Load finds is the one parsed with.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
                Dim Temp As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "TempDaten")

                Directory.CreateDirectory(Temp)
                ' A file left over in TempDaten; the check of the file names below expects it to
                ' be gone after step 2.
                File.WriteAllText(Path.Combine(Temp, "Alt.dat"), "")
                ' The count is 2 POIs from Berlin plus 1 from each Blitzer file, which makes 4;
                ' the comment line, the empty line and the two-field line "13.4,52.5" add none.
                Assert.Equal(New String() {"4 Favoriten (POIs) verarbeitet"}, Meldungen(Sub() F.BSchritt2.PerformClick()))
                Assert.Equal(New String() {"AT_blitzer.dat", "Berlin.dat", "DE-m_Blitzer.dat"}, Dateinamen(Temp))
                ' The name field is the file name without its extension, and the records appear in
                ' the order of the lines in the file.
                Assert.Equal(Datensatz("Berlin", "Brandenburger Tor", 13.405, 52.5163).Concat(Datensatz("Berlin", "Straße des 17. Juni", 13.3761, 52.5186)), File.ReadAllBytes(Path.Combine(Temp, "Berlin.dat")))
                Assert.Equal(Datensatz("DE-m_Blitzer", "Blitzer 50", 9.9937, 53.5511), File.ReadAllBytes(Path.Combine(Temp, "DE-m_Blitzer.dat")))
            End Using
        Finally
            Thread.CurrentThread.CurrentCulture = Kultur
        End Try
    End Sub

    <Fact>
    Public Sub Schritt2_schreibt_alle_Blitzer_in_eine_Datei()
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            F.CBAlleBlitzerInEineDatei.Checked = True
            Meldungen(Sub() F.BSchritt2.PerformClick())

            Dim Temp As String = Path.Combine(F.StartPfad, "TempDaten")
            Dim DE As Byte() = Datensatz("Blitzer", "Blitzer 50", 9.9937, 53.5511)
            Dim AT As Byte() = Datensatz("Blitzer", "Blitzer 30", 16.3738, 48.2082)
            Dim Blitzer As Byte() = File.ReadAllBytes(Path.Combine(Temp, "Blitzer.dat"))

            Assert.Equal(New String() {"Berlin.dat", "Blitzer.dat"}, Dateinamen(Temp))
            ' Both records carry the name "Blitzer", and either order is accepted because the
            ' order of the source files is not fixed.
            Assert.True(Blitzer.SequenceEqual(DE.Concat(AT)) OrElse Blitzer.SequenceEqual(AT.Concat(DE)))
        End Using
    End Sub

    <Fact>
    Public Sub Einstellungen_bleiben_bis_zum_naechsten_Start()
        Dim Ordner As String = ASC_Ordner()

        ' Starts from the default settings, so that the second start can only show values that the
        ' first one saved.
        ASC_to_Desti.My.MySettings.Default.Reset()
        Programm_Starten(Sub(F)
                             F.TBASC.Text = Ordner
                             F.TBDat.Text = "\Favoriten\"
                             F.CBUebertragen.Checked = True
                             F.CBLoeschen.Checked = True
                             F.CBAlleBlitzerInEineDatei.Checked = True
                         End Sub)
        ' A new start reads the settings from the file that the first one left.
        ASC_to_Desti.My.MySettings.Default.Reload()
        Programm_Starten(Sub(F)
                             Assert.Equal(Ordner, F.TBASC.Text)
                             Assert.Equal(Ordner, F.FBD.SelectedPath)
                             Assert.Equal("\Favoriten\", F.TBDat.Text)
                             Assert.True(F.CBUebertragen.Checked And F.CBLoeschen.Checked And F.CBAlleBlitzerInEineDatei.Checked)
                         End Sub)
        ' Resets the settings again so that later tests see the defaults.
        ASC_to_Desti.My.MySettings.Default.Reset()
    End Sub

    <Fact>
    Public Sub Info_zeigt_den_Startbildschirm_zwei_Sekunden()
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            Dim Beginn As Date = Now

            F.Button1.PerformClick()
            ' The click blocks for at least two seconds while the splash screen shows.
            Assert.True((Now - Beginn).TotalSeconds >= 2)

            ' The splash screen is hidden but stays in OpenForms; Last takes the newest one.
            Dim Splash As ASC_to_Desti.SplashScreen = Application.OpenForms.OfType(Of ASC_to_Desti.SplashScreen)().Last()
            Assert.False(Splash.Visible)
            Assert.Equal(ASC_to_Desti.My.MyProject.Application.Info.Title, Splash.ApplicationTitle.Text)
        End Using
    End Sub
End Class
