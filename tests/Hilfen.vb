' Forms and the settings are shared by the whole process, so the tests run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test data, the closing of modal dialogs and the start of the program for the tests.
''' </summary>
Public Module Hilfen

    ''' <summary>
    ''' Makes a new folder with three ASC files, written as ISO-8859-1: Berlin.asc with a comment,
    ''' an empty line, a line of two fields and two POIs, DE-m_Blitzer.asc and AT_blitzer.asc with
    ''' one POI each; and a text file that step 1 must not list.
    ''' </summary>
    Public Function ASC_Ordner() As String
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim Latin1 As Text.Encoding = Text.Encoding.GetEncoding("ISO-8859-1")

        Directory.CreateDirectory(Ordner)
        File.WriteAllText(Path.Combine(Ordner, "Berlin.asc"), "; Kommentar" & vbCrLf & vbCrLf & "13.405,52.5163,Brandenburger Tor" & vbCrLf & "13.4,52.5" & vbCrLf & "13.3761,52.5186,Straße des 17. Juni" & vbCrLf, Latin1)
        File.WriteAllText(Path.Combine(Ordner, "DE-m_Blitzer.asc"), "9.9937,53.5511,Blitzer 50" & vbCrLf, Latin1)
        File.WriteAllText(Path.Combine(Ordner, "AT_blitzer.asc"), "16.3738,48.2082,Blitzer 30" & vbCrLf, Latin1)
        File.WriteAllText(Path.Combine(Ordner, "Notiz.txt"), "", Latin1)
        Return Ordner
    End Function

    ''' <summary>
    ''' Shows Form1, with the three options off, and runs step 1 on a new folder of ASC files.
    ''' </summary>
    Public Function Form_mit_Liste() As ASC_to_Desti.Form1
        Dim F As New ASC_to_Desti.Form1

        F.Show()
        F.CBUebertragen.Checked = False
        F.CBLoeschen.Checked = False
        F.CBAlleBlitzerInEineDatei.Checked = False
        F.TBASC.Text = ASC_Ordner()
        F.BSchritt1.PerformClick()
        Return F
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers each modal dialog it opens, a message box or the
    ''' folder dialog, with its accept button; returns the texts of the message boxes.
    ''' </summary>
    Public Function Meldungen(ByVal Aktion As Action) As List(Of String)
        Dim Texte As New List(Of String)
        Dim T As New Timer With {.Interval = 50}

        AddHandler T.Tick, Sub()
                               For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(D) D.Modal).ToList()
                                   Dim Feld As Reflection.FieldInfo = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                   If Feld IsNot Nothing Then Texte.Add(Feld.GetValue(Dialog))
                                   If Dialog.AcceptButton IsNot Nothing Then Dialog.AcceptButton.PerformClick() Else Dialog.Close()
                               Next
                           End Sub
        T.Start()
        Try
            Aktion()
        Finally
            T.Dispose()
        End Try
        Return Texte
    End Function

    ''' <summary>
    ''' Starts the program through the application framework, calls the action with the main form
    ''' once it shows and then closes it, which ends the program.
    ''' </summary>
    Public Sub Programm_Starten(ByVal Aktion As Action(Of ASC_to_Desti.Form1))
        Dim T As New Timer With {.Interval = 100}
        Dim Fehler As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing

        AddHandler T.Tick, Sub()
                               Dim Hauptform As Form = ASC_to_Desti.My.MyProject.Application.ApplicationContext.MainForm

                               T.Stop()
                               Try
                                   Aktion(Hauptform)
                               Catch ex As Exception
                                   Fehler = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                               End Try
                               Hauptform.Close()
                           End Sub
        T.Start()
        ASC_to_Desti.My.MyProject.Application.Run(New String() {})
        T.Dispose()
        If Fehler IsNot Nothing Then Fehler.Throw()
    End Sub

    ''' <summary>
    ''' The bytes of one record in the layout that Schreibe_Eintrag's comment gives.
    ''' </summary>
    Public Function Datensatz(ByVal Name As String, ByVal Beschreibung As String, ByVal Lon As Double, ByVal Lat As Double) As Byte()
        Dim MS As New MemoryStream
        Dim W As New BinaryWriter(MS)

        For Each S As String In New String() {Name, Beschreibung, "Created by ASC To Desti", "", "", "", "", "", ""}
            W.Write(Text.Encoding.Unicode.GetBytes(S & ChrW(0)))
        Next
        W.Write(New Byte(7) {})
        For Each D As Double In New Double() {Lon, Lat, Lon, Lat}
            W.Write(D)
        Next
        W.Write(New Byte(15) {})
        Return MS.ToArray()
    End Function

    ''' <summary>
    ''' The names of the files in a folder, sorted.
    ''' </summary>
    Public Function Dateinamen(ByVal Ordner As String) As String()
        Return Directory.GetFiles(Ordner).Select(Function(D) Path.GetFileName(D)).OrderBy(Function(N) N).ToArray()
    End Function
End Module
