Imports OpenNETCF.Desktop.Communication

Public Class Form1
    Public StartPfad As String
    Public Seperator As Char
    Private Rapi As RAPI
    Private anzPois As Integer

    Public Class Eintrag
        Public Lon As Double
        Public Lat As Double
        Public Text As String
        Public Sub New(ByVal Daten() As String, ByVal Seperator As Char)
            Dim hilf As String

            ' The file writes '.' as the decimal point, so it is swapped for the culture separator
            ' before Double.Parse, which uses the current culture: "13.405" becomes "13,405" under
            ' a comma culture and parses as 13.405. The first field is the longitude and the
            ' second the latitude; only the third field is kept as text, so any further
            ' comma-separated fields are dropped.
            hilf = Daten(0).Replace(".", Seperator) : Lon = Double.Parse(hilf)
            hilf = Daten(1).Replace(".", Seperator) : Lat = Double.Parse(hilf)
            Text = Daten(2)
        End Sub
    End Class
    ''' <summary>
    ''' Holds the entries of the file being converted; Lese_ASC clears it for each file and
    ''' Schreibe_Dat reads it.
    ''' </summary>
    Public Eintraege As New List(Of Eintrag)

    ''' <summary>
    ''' Fills the list with the bare file names of the *.asc files at the top level of the chosen
    ''' folder, all checked. A missing or empty path is caught and shown as a message.
    ''' </summary>
    Public Sub ASC_Auflisten()
        Try
            CLB.Items.Clear()
            For Each Datei As String In My.Computer.FileSystem.GetFiles(TBASC.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.asc")
                CLB.Items.Add(System.IO.Path.GetFileName(Datei), True)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Also sets StartPfad, which Schreibe_Dat needs, so this must run before any conversion. It
    ''' creates TempDaten if missing, otherwise deletes every file in it and its subfolders.
    ''' Emptying it is what lets Schreibe_Dat append to Blitzer.dat without carrying over entries
    ''' from an earlier run.
    ''' </summary>
    Public Sub TempDat_Loeschen()
        StartPfad = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        Dim DirInfo As New System.IO.DirectoryInfo(StartPfad & "\TempDaten")
        If DirInfo.Exists = False Then
            DirInfo.Create()
        Else
            For Each Datei As String In My.Computer.FileSystem.GetFiles(StartPfad & "\TempDaten", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                ' The one-argument form deletes permanently with error dialogs only, as the three-argument
                ' form asks; under Mono the latter deletes a folder of that name instead.
                My.Computer.FileSystem.DeleteFile(Datei)
            Next
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hilf As Double

        ' Formatting 1.1 in the current culture gives "1.1" or "1,1", so the character at index 1
        ' is the culture's decimal separator, used by Eintrag when parsing.
        hilf = 1.1
        Seperator = hilf.ToString()(1)
        ' Unhandled exceptions on the UI thread are routed to ThreadExceptionEventHandler.
        AddHandler Application.ThreadException, AddressOf ThreadExceptionEventHandler
        Settings_Geladen()
    End Sub

    Public Sub Settings_Geladen()
        FBD.SelectedPath = My.Settings.ASCPfad
        TBASC.Text = My.Settings.ASCPfad
        TBDat.Text = My.Settings.DatPfad
        CBUebertragen.Checked = My.Settings.Uebertragen
        CBLoeschen.Checked = My.Settings.DatLoeschen
        CBAlleBlitzerInEineDatei.Checked = My.Settings.AlleBlitzerInEineDatei
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Settings_Speichern()
    End Sub

    Public Sub Settings_Speichern()
        My.Settings.ASCPfad = FBD.SelectedPath
        My.Settings.ASCPfad = TBASC.Text
        My.Settings.DatPfad = TBDat.Text
        My.Settings.Uebertragen = CBUebertragen.Checked
        My.Settings.DatLoeschen = CBLoeschen.Checked
        My.Settings.AlleBlitzerInEineDatei = CBAlleBlitzerInEineDatei.Checked
    End Sub

    Public Sub ThreadExceptionEventHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        MessageBox.Show("Fehler", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Skips empty lines, lines starting with ';' and lines with fewer than three comma-separated
    ''' fields. anzPois is not reset here, so it sums the entries over all files of one run.
    ''' </summary>
    Private Sub Lese_ASC(ByVal Datei As String)
        Dim sr As New System.IO.StreamReader(TBASC.Text & "\" & Datei, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        Dim line As String
        Dim Data() As String

        Eintraege.Clear()
        Try
            Do
                line = sr.ReadLine()
                If line Is Nothing Then Exit Do
                If line = "" Then Continue Do
                If line(0) = ";" Then Continue Do
                Data = line.Split(",")
                If Data.GetLength(0) < 3 Then Continue Do
                Eintraege.Add(New Eintrag(Data, Seperator))
                anzPois = anzPois + 1
            Loop
        Finally
            sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the text as UTF-16 followed by two zero bytes as a terminator: "Ab" takes 4 bytes
    ''' plus 2, and an empty string takes just the 2 zero bytes.
    ''' </summary>
    Private Sub WriteString(ByVal S As String, ByVal F As System.IO.FileStream)
        Dim Encoding As New System.Text.UnicodeEncoding
        F.Write(Encoding.GetBytes(S), 0, Encoding.GetByteCount(S))
        F.WriteByte(0)
        F.WriteByte(0)
    End Sub

    ''' <summary>
    ''' Writes the 8 bytes of the double in the machine's byte order.
    ''' </summary>
    Private Sub WriteDouble(ByVal D As Double, ByVal F As System.IO.FileStream)
        Dim Arr() As Byte
        Arr = BitConverter.GetBytes(D)
        F.Write(Arr, 0, Arr.Length)
    End Sub

    ''' <summary>
    ''' One record is: name, entry text, a fixed creator string, six empty strings (12 bytes), 8
    ''' zero bytes, longitude, latitude, longitude and latitude again (32 bytes), then 16 zero
    ''' bytes. Any write error is shown here and passed on, so Schreibe_Dat stops and copies nothing.
    ''' </summary>
    Public Sub Schreibe_Eintrag(ByVal E As Eintrag, ByVal Name As String, ByVal F As System.IO.FileStream)
        Try
            WriteString(Name, F)
            WriteString(E.Text, F)
            WriteString("Created by ASC To Desti", F)
            WriteString("", F)
            WriteString("", F)
            WriteString("", F)
            WriteString("", F)
            WriteString("", F)
            WriteString("", F)
            For I As Integer = 1 To 8 : F.WriteByte(0) : Next
            WriteDouble(E.Lon, F)
            WriteDouble(E.Lat, F)
            WriteDouble(E.Lon, F)
            WriteDouble(E.Lat, F)
            For I As Integer = 1 To 16 : F.WriteByte(0) : Next
        Catch
            MessageBox.Show("Fehler beim Schreiben in ")
            Throw
        End Try
    End Sub

    Private Sub Schreibe_Dat(ByVal Datei As String)
        Dim F As System.IO.FileStream
        Dim Name As String
        Dim Sammelausgabe As Boolean

        Name = Datei
        ' With an empty extension, ChangeExtension keeps the final period, so "A_Blitzer.asc"
        ' becomes "A_Blitzer." and the Substring below strips the period, giving "A_Blitzer".
        Name = System.IO.Path.ChangeExtension(Name, "")
        Name = Name.Substring(0, Name.Length - 1)

        ' Sammelausgabe ?
        Sammelausgabe = False
        ' In combined mode any file whose name contains "blitzer" in any letter case is appended
        ' to one Blitzer.dat. That file is not copied here but once after all files in
        ' BSchritt2_Click. Other files get their own .dat, overwritten with Create.
        If CBAlleBlitzerInEineDatei.Checked And Name.ToUpper.IndexOf("BLITZER") >= 0 Then
            Name = "Blitzer"
            F = New System.IO.FileStream(StartPfad & "\TempDaten\" & Name & ".dat", IO.FileMode.Append)
            Sammelausgabe = True
        Else
            F = New System.IO.FileStream(StartPfad & "\TempDaten\" & Name & ".dat", IO.FileMode.Create)
        End If
        Try
            For Each E As Eintrag In Eintraege
                Schreibe_Eintrag(E, Name, F)
            Next
        Finally
            F.Close()
        End Try
        If Sammelausgabe = False Then
            If CBUebertragen.Checked Then
                ' The device folder text is joined directly to the file name, so it must end with
                ' a path separator. Rapi exists and is connected only when transfer is checked,
                ' which BSchritt2_Click sets up first.
                Rapi.CopyFileToDevice(StartPfad & "\TempDaten\" & Name & ".dat", TBDat.Text & Name & ".dat", True)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BASCPfad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BASCPfad.Click
        If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
            TBASC.Text = FBD.SelectedPath
            ' Disabling step 2 and clearing the list forces step 1 to run again for the new folder
            ' before any conversion.
            GB3.Enabled = False
            CLB.Items.Clear()
        End If
    End Sub

    Private Sub BSchritt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSchritt1.Click
        ASC_Auflisten()
        GB3.Enabled = True
    End Sub

    Public Sub PPC_DATs_Loeschen()
        Dim FL As FileList
        Dim FI As FileInformation

        Application.DoEvents()
        ' Lists files matching *Blitzer*.DAT in the device folder. A Nothing result means nothing
        ' to delete.
        FL = Rapi.EnumFiles(TBDat.Text & "*Blitzer*.DAT")
        If FL Is Nothing Then Exit Sub
        For Each FI In FL
            StatusLabel.Text = "Lösche >" & FI.FileName & "< auf dem PPC"
            Application.DoEvents()
            Rapi.DeleteDeviceFile(TBDat.Text & FI.FileName)
        Next
    End Sub

    Private Sub BSchritt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSchritt2.Click
        Dim Datei As String
        Dim I As Integer

        ' The groups stay disabled while the run goes on, because DoEvents below lets clicks
        ' through.
        GB1.Enabled = False
        GB2.Enabled = False
        GB3.Enabled = False
        CLB.Enabled = False
        anzPois = 0
        Try
            TempDat_Loeschen()
            If CBUebertragen.Checked Then
                StatusLabel.Text = "Verbinde mit PPC"
                Application.DoEvents()
                Rapi = New OpenNETCF.Desktop.Communication.RAPI
                ' After Connect the loop polls up to 11 times at 500 ms, waiting about 5.5 seconds
                ' at most before giving up.
                Rapi.Connect(False, 20)
                I = 0
                Do
                    If Rapi.Connected Then Exit Do
                    Threading.Thread.Sleep(500)
                    I = I + 1
                Loop Until I > 10
                If Not Rapi.Connected Then
                    MessageBox.Show("Fehler beim Verbinden mit dem PPC", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Rapi.Dispose()
                    ' Leaving here still runs the Finally block, which enables the controls again
                    ' and reports the count so far.
                    Exit Sub
                End If
                If CBLoeschen.Checked Then
                    StatusLabel.Text = "Lösche Blitzer-DAT-Dateienauf dem PPC"
                    ' Deleting happens before any copy, so files copied in this run are not
                    ' removed.
                    PPC_DATs_Loeschen()
                End If
            End If
            For Each Datei In CLB.CheckedItems
                StatusLabel.Text = "Verarbeite : " & Datei
                Application.DoEvents()
                Lese_ASC(Datei)
                Schreibe_Dat(Datei)
            Next
            If CBAlleBlitzerInEineDatei.Checked And CBUebertragen.Checked Then
                If System.IO.File.Exists(StartPfad & "\TempDaten\Blitzer.dat") Then
                    Rapi.CopyFileToDevice(StartPfad & "\TempDaten\Blitzer.dat", TBDat.Text & "Blitzer.dat", True)
                End If
            End If
            If CBUebertragen.Checked Then
                Rapi.Disconnect()
                Rapi.Dispose()
            End If
        Catch ex As Exception
            If Rapi IsNot Nothing AndAlso Rapi.Connected Then
                Rapi.Disconnect()
                Rapi.Dispose()
            End If
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            GB1.Enabled = True
            GB2.Enabled = True
            GB3.Enabled = True
            CLB.Enabled = True
            ' Shown on success, failure or early exit alike; anzPois was reset to zero at the
            ' start of this run.
            MessageBox.Show(anzPois.ToString() & " Favoriten (POIs) verarbeitet", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            StatusLabel.Text = "Bereit"
        End Try
    End Sub

    ''' <summary>
    ''' Shared by BAlle and BKeine: items are checked when the sender is BAlle, otherwise unchecked.
    ''' </summary>
    Private Sub BAlle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAlle.Click, BKeine.Click
        For I As Integer = 0 To CLB.Items.Count - 1
            CLB.SetItemChecked(I, sender Is BAlle)
        Next
    End Sub

    Private Sub BNurFeste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNurFeste.Click
        Dim I As Integer
        Dim Text As String
        Dim Index As Integer

        For I = 0 To CLB.Items.Count - 1
            Text = CLB.Items(I)
            ' Items whose name contains "-m_" are unchecked and all others are checked.
            Index = Text.IndexOf("-m_")
            CLB.SetItemChecked(I, (Index < 0))
        Next
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim pop As New SplashScreen
        pop.Show()
        Application.DoEvents()
        ' Sleeping on the UI thread blocks the form for the two seconds the splash is shown.
        Threading.Thread.Sleep(2000)
        pop.Hide()
    End Sub

    Private Sub BNurBlitzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BNurBlitzer.Click
        Dim I As Integer
        Dim Text As String
        Dim Index As Integer

        For I = 0 To CLB.Items.Count - 1
            Text = CLB.Items(I)
            Index = Text.IndexOf("Blitzer")
            ' Only unchecks items without "Blitzer", with case-sensitive matching; the check state
            ' of other items is kept.
            If Index < 0 Then CLB.SetItemChecked(I, False)
        Next
    End Sub
End Class
