Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Asks a web service which files under the application folder are out of date and, if the user
''' agrees, downloads an updater program and starts it with the list of files. A marker on the
''' command line makes the following run skip the check.
''' </summary>
Public Class SmartUpdate
    ''' <summary>
    ''' Returns True only when the updater was started. It returns False when nothing is newer, when
    ''' the user declines, or when the marker is present. CommandLine always receives the command
    ''' line with the marker removed.
    ''' </summary>
    Public Function AutoUpdate(ByVal WebServiceAddress As String, ByVal AppName As String, ByRef CommandLine As String) As Boolean
        'command already launched
        CommandLine = Replace(Command, "**!SMARTUPDATE!**", "")


            'delete sttmautoupdate.exe in the startup path if it exists
            If InStr(Command, "**!SMARTUPDATE!**") > 0 Then
                ' The marker means this run followed an update, so the downloaded updater copy is
                ' deleted, any delete failure is ignored, and the check is skipped.
                Try
                    File.Delete(Application.StartupPath & "\sttmautoupdate.exe")
                Catch ex As Exception

                End Try
                Return False
            End If

            Dim UpdaterStarted As Boolean = False
            Try
                Dim w As New WebClient
                'returns string containing separated filenames
                Dim RecentFiles As String
                Dim AdditionalFileSize As Double
                RecentFiles = GetRecentFiles(AdditionalFileSize)
                If RecentFiles.Length > 0 Then
                    ' The total size is shown with two decimals, so 1.5 MB appears as "1.50 MB".
                    If (MsgBox("SikhiToTheMAX has newer files and components available (" & Format(AdditionalFileSize, "0.00") & " MB).  Do you want to download them?", 68, "SikhiToTheMAX") = MsgBoxResult.Yes) Then

                        'if yes pressed

                        'pass the current process full path, the web service url, the app name and the files to download
                        Dim PassedArgs As String
                        ' Arguments are separated by pipes: this executable's path, the service
                        ' address plus /Apps/ and AppName, the file list, the marker, then the
                        ' original command line, for example
                        ' "<exe>|<service>/Apps/<app>|a.dll?b.dat|**!SMARTUPDATE!**|<args>".
                        PassedArgs = Application.ExecutablePath & "|" & WebServiceAddress & "/Apps/" & AppName & "|" & RecentFiles
                        PassedArgs = PassedArgs & "|**!SMARTUPDATE!**|" & CommandLine

                        'Launch Autoupdater
                        w.DownloadFile(WebServiceAddress & "/sttmautoupdate.exe", Application.StartupPath & "\sttmautoupdate.exe")

                        ' The updater is saved in the application folder, which is the same file
                        ' the marker branch deletes on the next run.
                        Process.Start(Application.StartupPath & "\sttmautoupdate.exe", PassedArgs)
                        UpdaterStarted = True
                    End If
                End If

            Catch e As Exception
                ' Any failure, whether from the network, the service or parsing the map, is
                ' rethrown as STTMException, naming this class and method.
                Throw New STTMException("Error performing SmartUpdate.", "SmartUpdate", "AutoUpdate", e)
            End Try

        Return UpdaterStarted

    End Function
    ''' <summary>
    ''' Returns the names of the files to download joined by "?" and adds their sizes in megabytes
    ''' (bytes / 1,000,000, so 2,500,000 bytes adds 2.5) to AdditionalFileSize. The caller's value
    ''' is added to, not reset.
    ''' </summary>
    Private Function GetRecentFiles(ByRef AdditionalFileSize As Double) As String

        Dim x As New XmlDocument

        'get separated string of the files (filename?filename?...)
        'if there is no version attribute then it is a data file, in which case compare the creation tick date

        'only returns files in the directory the application is running

        'get list of files on this workstation
        Dim LocalFiles As SortedList = GetFileVersions(Application.StartupPath, "*.*")

        Dim RecentFiles As String = ""
        'Call the SmartUpdate Webservice to get new files
        Dim w As New localhost.SmartUpdate
        ' The server comes from the SmartUpdateServer app setting, not from the WebServiceAddress
        ' given to AutoUpdate, and the map is always requested for "STTM2".
        w.Url = System.Configuration.ConfigurationManager.AppSettings("SmartUpdateServer") & "/SmartUpdate/SmartUpdate.asmx"
        Dim Map As String = w.GetFileMap("STTM2")

        'Load string xml document
        x.XmlResolver = Nothing
        ' The map is parsed as a files root element holding file elements, and the text of each
        ' file element is compared with the local relative path.
        x.InnerXml = Map

        Dim n As XPathNavigator
        Dim e As XPathExpression
        Dim i As XPathNodeIterator
        n = x.CreateNavigator
        e = n.Compile("files/file")
        i = n.Select(e)

        Dim f As FileInformation
        'compare files to local files 
        While i.MoveNext

            'if not exists then add (to download)
            'if version exists then if versions not equal then add
            'if version empty then if creationdate ticks > then add
            If Not LocalFiles.ContainsKey(i.Current.Value) Then
                ' A file missing locally is always listed, and its FileSize attribute is read as a
                ' whole number of bytes.
                RecentFiles = RecentFiles & i.Current.Value & "?"
                AdditionalFileSize = AdditionalFileSize + (CType(i.Current.GetAttribute("FileSize", i.Current.BaseURI), Long) / 1000000)
            Else
                f = CType(LocalFiles.Item(i.Current.Value), FileInformation)
                ' A local file with a version is compared by version string, so any difference,
                ' older or newer, lists the file.
                If Len(f.Version) > 0 Then
                    If i.Current.GetAttribute("Version", i.Current.BaseURI) <> f.Version Then
                        RecentFiles = RecentFiles & i.Current.Value & "?"
                        AdditionalFileSize = AdditionalFileSize + (CType(i.Current.GetAttribute("FileSize", i.Current.BaseURI), Long) / 1000000)
                    End If

                Else
                    ' Files without a version compare the server's CreationDateTicks with the
                    ' local last write time; only a strictly larger server value lists the file.
                    If CType(i.Current.GetAttribute("CreationDateTicks", i.Current.BaseURI), Long) > f.CreationDateTicks Then
                        RecentFiles = RecentFiles & i.Current.Value & "?"
                        AdditionalFileSize = AdditionalFileSize + (CType(i.Current.GetAttribute("FileSize", i.Current.BaseURI), Long) / 1000000)
                    End If
                End If
            End If

        End While

        ' Drops the trailing separator, so "a.dll?b.dat?" becomes "a.dll?b.dat"; with no matches
        ' the result is empty, which AutoUpdate treats as nothing to download.
        GetRecentFiles = RecentFiles.TrimEnd("?"c)

    End Function
    ''' <summary>
    ''' Maps every file in Path and all its subfolders to its version and last write time. Keys are
    ''' paths relative to Path in lower case, and SearchPattern may hold several patterns separated
    ''' by commas.
    ''' </summary>
    Private Function GetFileVersions(ByVal Path As String, Optional ByVal SearchPattern As String = "*.*") As SortedList

        Dim searchPatterns() As String = Split(SearchPattern, ",")
        Dim FileVersions As New SortedList
        Dim Folders As New ArrayList

        GetDirectories(Path, Folders)

        Dim FileList() As String
        For x As Integer = 0 To Folders.Count - 1
            For SearchPatternIndex As Integer = 0 To UBound(searchPatterns)
                FileList = Directory.GetFiles(CType(Folders(x), String), searchPatterns(SearchPatternIndex))


                Dim f As FileVersionInfo
                Dim i As Integer
                For i = 0 To UBound(FileList)
                    f = FileVersionInfo.GetVersionInfo((FileList(i)))

                    Dim name As String
                    ' With Path "C:\App", the file "C:\App\Data\X.dat" gets the key "data\x.dat",
                    ' because Substring(1) removes the leading backslash. Path therefore must not
                    ' end in a backslash.
                    name = f.FileName.ToLower.Replace(Path.ToLower, "").Substring(1)
                    ' A file matched by two patterns produces a duplicate key, and SortedList.Add
                    ' throws on it.
                    FileVersions.Add(name, New FileInformation(name, f.FileVersion, File.GetLastWriteTime(FileList(i)).Ticks))
                Next
            Next SearchPatternIndex
        Next x

        Return FileVersions

    End Function


    'recursively get directories
    Private Sub GetDirectories(ByVal SubDir As String, ByRef Dirs As ArrayList)

        Dim Directory As String
        Dim Directories() As String = System.IO.Directory.GetDirectories(SubDir)
        ' The starting folder is added only while the list is empty, so it appears once and first;
        ' each subfolder is added just before its own subfolders are visited.
        If Dirs.Count = 0 Then Dirs.Add(SubDir)

        For Each Directory In Directories
            Dirs.Add(Directory)
            GetDirectories(Directory, Dirs)

        Next Directory

    End Sub

End Class
''' <summary>
''' Holds one file's relative name, version string and tick count; GetFileVersions fills
''' CreationDateTicks with the last write time, not the creation time.
''' </summary>
Public Class FileInformation

    Private pFilename As String
    Private pVersion As String
    Private pCreationDateTicks As Long

    Public Property Filename() As String
        Get
            Return pFilename
        End Get
        Set(ByVal Value As String)
            pFilename = Value
        End Set
    End Property
    Public Property Version() As String
        Get
            Return pVersion
        End Get
        Set(ByVal Value As String)
            pVersion = Value
        End Set
    End Property
    Public Property CreationDateTicks() As Long
        Get
            Return pCreationDateTicks
        End Get
        Set(ByVal Value As Long)
            pCreationDateTicks = Value
        End Set
    End Property
    Public Sub New()
    End Sub
    Public Sub New(ByVal Filename As String, ByVal Version As String, ByVal CreationDateTicks As Long)
        pFilename = Filename
        pVersion = Version
        pCreationDateTicks = CreationDateTicks
    End Sub
    Public Overrides Function ToString() As String
        ToString = pFilename & " " & pVersion & " " & pCreationDateTicks.ToString
    End Function

End Class
