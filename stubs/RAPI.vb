' Stand-in for OpenNETCF.Desktop.Communication (RAPI, FileList, FileInformation), with only the
' members that Form1 calls. No Pocket PC can be had here: the device is the folder of this machine
' that the environment variable RAPI_DEVICE_ROOT names.

Public Class RAPI
    Implements IDisposable

    Private Root As String
    Private IsConnected As Boolean

    ''' <summary>
    ''' Connects only when the device folder exists; otherwise Connected stays False.
    ''' </summary>
    Public Sub Connect(ByVal WaitForInit As Boolean, ByVal TimeoutSeconds As Integer)
        Root = Environment.GetEnvironmentVariable("RAPI_DEVICE_ROOT")
        IsConnected = Root <> "" AndAlso Directory.Exists(Root)
    End Sub

    Public ReadOnly Property Connected() As Boolean
        Get
            Return IsConnected
        End Get
    End Property

    Public Sub Disconnect()
        IsConnected = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Disconnect()
    End Sub

    Public Sub CopyFileToDevice(ByVal LocalFileName As String, ByVal RemoteFileName As String, ByVal Overwrite As Boolean)
        File.Copy(LocalFileName, DevicePath(RemoteFileName), Overwrite)
    End Sub

    ''' <summary>
    ''' Lists the files that match the wildcards (* and ?) of the last part, without regard to
    ''' case; Nothing when none matches.
    ''' </summary>
    Public Function EnumFiles(ByVal FileName As String) As FileList
        Dim Pfad As String = DevicePath(FileName)
        Dim Ordner As String = Path.GetDirectoryName(Pfad)
        Dim Muster As String = "^" & Regex.Escape(Path.GetFileName(Pfad)).Replace("\*", ".*").Replace("\?", ".") & "$"
        Dim FL As New FileList

        If Directory.Exists(Ordner) Then
            For Each Datei As String In Directory.GetFiles(Ordner)
                If Regex.IsMatch(Path.GetFileName(Datei), Muster, RegexOptions.IgnoreCase) Then FL.Add(New FileInformation(Path.GetFileName(Datei)))
            Next
        End If
        If FL.Count = 0 Then Return Nothing
        Return FL
    End Function

    Public Sub DeleteDeviceFile(ByVal FileName As String)
        File.Delete(DevicePath(FileName))
    End Sub

    ''' <summary>
    ''' Maps a device path such as "\Favoriten\Blitzer.dat" below the device folder, the
    ''' backslashes taken as separators; each part takes the letter case of an entry that is there.
    ''' </summary>
    Private Function DevicePath(ByVal DeviceFileName As String) As String
        Dim Pfad As String = Root
        Dim Gefunden As String

        For Each Teil As String In DeviceFileName.Split(New Char() {"\"c}, StringSplitOptions.RemoveEmptyEntries)
            Gefunden = Path.Combine(Pfad, Teil)
            If Directory.Exists(Pfad) Then
                For Each Eintrag As String In Directory.GetFileSystemEntries(Pfad)
                    If String.Equals(Path.GetFileName(Eintrag), Teil, StringComparison.OrdinalIgnoreCase) Then Gefunden = Eintrag
                Next
            End If
            Pfad = Gefunden
        Next
        Return Pfad
    End Function
End Class

Public Class FileList
    Inherits List(Of FileInformation)
End Class

Public Class FileInformation
    Public ReadOnly FileName As String

    Public Sub New(ByVal FileName As String)
        Me.FileName = FileName
    End Sub
End Class
