Imports System.IO
Imports System.Reflection

Public Class UpdateTests

    ''' <summary>
    ''' SmartUpdate asks the update server named by the settings for its file map and lists the files this folder lacks.
    ''' </summary>
    <Fact>
    Public Sub UpdateServerFilesMissingHereAreListedWithTheirSize()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "sttm-update-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "newer.dat"), New String("x"c, 50000))
        Using Service As New SmartUpdateStandIn.UpdateService(Folder)
            'The service takes a free port; SmartUpdate runs where the settings name it
            Service.Start()
            Dim ConfigFile As String = Folder & ".config"
            File.WriteAllText(ConfigFile, "<configuration><appSettings><add key=""SmartUpdateServer"" value=""" & Service.ServerUrl & """ /></appSettings></configuration>")
            Dim Setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = ConfigFile}
            Dim Domain As AppDomain = AppDomain.CreateDomain("update", Nothing, Setup)
            Try
                Domain.DoCallBack(AddressOf ListRecentFiles)
                Assert.Equal("newer.dat", Domain.GetData("Files"))
                Assert.Equal(0.05R, CDbl(Domain.GetData("Size")), 6)
            Finally
                AppDomain.Unload(Domain)
                File.Delete(ConfigFile)
            End Try
        End Using
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Sub ListRecentFiles()
        Dim Args As Object() = {0.0R}
        AppDomain.CurrentDomain.SetData("Files", GetType(SmartUpdate).GetMethod("GetRecentFiles", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(New SmartUpdate, Args))
        AppDomain.CurrentDomain.SetData("Size", Args(0))
    End Sub

End Class
