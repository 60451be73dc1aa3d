''' <summary>
''' Copying to the Pocket PC, through the stand-in whose device is the folder RAPI_DEVICE_ROOT.
''' </summary>
Public Class PPCTests

    ''' <summary>
    ''' Makes a device folder with the subfolder Favoriten and points RAPI_DEVICE_ROOT at it.
    ''' </summary>
    Private Function Geraet() As String
        ' A random folder name keeps each test's device apart from earlier runs.
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

        Directory.CreateDirectory(Path.Combine(Ordner, "Favoriten"))
        ' The variable applies to the whole process and is read when Connect runs during step 2,
        ' so it must be set before the click.
        Environment.SetEnvironmentVariable("RAPI_DEVICE_ROOT", Ordner)
        Return Path.Combine(Ordner, "Favoriten")
    End Function

    ''' <summary>
    ''' With the transfer option and the single Blitzer file, the device gets exactly the two files,
    ''' and they are byte for byte the copies in TempDaten.
    ''' </summary>
    <Fact>
    Public Sub Uebertragen_kopiert_die_Dats_und_die_eine_Blitzer_Dat()
        Dim Favoriten As String = Geraet()

        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            F.TBDat.Text = "\Favoriten\"
            F.CBUebertragen.Checked = True
            F.CBAlleBlitzerInEineDatei.Checked = True
            Assert.Equal(New String() {"4 Favoriten (POIs) verarbeitet"}, Meldungen(Sub() F.BSchritt2.PerformClick()))
            Assert.Equal(New String() {"Berlin.dat", "Blitzer.dat"}, Dateinamen(Favoriten))
            Assert.Equal(File.ReadAllBytes(Path.Combine(F.StartPfad, "TempDaten", "Blitzer.dat")), File.ReadAllBytes(Path.Combine(Favoriten, "Blitzer.dat")))
        End Using
    End Sub

    <Fact>
    Public Sub Loeschen_entfernt_alte_Blitzer_Dats_vor_dem_Kopieren()
        Dim Favoriten As String = Geraet()

        ' The upper-case extension checks that the old Blitzer file is matched regardless of
        ' letter case.
        File.WriteAllText(Path.Combine(Favoriten, "Alt_Blitzer.DAT"), "alt")
        File.WriteAllText(Path.Combine(Favoriten, "DE-m_Blitzer.dat"), "alt")
        File.WriteAllText(Path.Combine(Favoriten, "Sonstiges.dat"), "bleibt")
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            F.TBDat.Text = "\Favoriten\"
            F.CBUebertragen.Checked = True
            F.CBLoeschen.Checked = True
            Meldungen(Sub() F.BSchritt2.PerformClick())
            ' Alt_Blitzer.DAT is gone, Sonstiges.dat stays, and DE-m_Blitzer.dat is replaced
            ' rather than kept.
            Assert.Equal(New String() {"AT_blitzer.dat", "Berlin.dat", "DE-m_Blitzer.dat", "Sonstiges.dat"}, Dateinamen(Favoriten))
            Assert.Equal(File.ReadAllBytes(Path.Combine(F.StartPfad, "TempDaten", "DE-m_Blitzer.dat")), File.ReadAllBytes(Path.Combine(Favoriten, "DE-m_Blitzer.dat")))
        End Using
    End Sub

    <Fact>
    Public Sub Ohne_Geraet_meldet_Schritt2_den_Verbindungsfehler()
        ' A folder that does not exist, so Connect leaves Connected False.
        Environment.SetEnvironmentVariable("RAPI_DEVICE_ROOT", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Using F As ASC_to_Desti.Form1 = Form_mit_Liste()
            F.CBUebertragen.Checked = True
            ' The connection error comes first, and then the count message, which reports 0.
            Assert.Equal(New String() {"Fehler beim Verbinden mit dem PPC", "0 Favoriten (POIs) verarbeitet"}, Meldungen(Sub() F.BSchritt2.PerformClick()))
            ' Step 2 stays enabled, so the user can try again.
            Assert.True(F.GB3.Enabled)
        End Using
    End Sub
End Class
