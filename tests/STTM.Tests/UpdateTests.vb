Imports System.Configuration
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
            Service.Start(New Uri(ConfigurationManager.AppSettings("SmartUpdateServer")).Port)
            Dim Args As Object() = {0.0R}
            Dim Files As String = CStr(GetType(SmartUpdate).GetMethod("GetRecentFiles", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(New SmartUpdate, Args))
            Assert.Equal("newer.dat", Files)
            Assert.Equal(0.05R, CDbl(Args(0)), 6)
        End Using
        Directory.Delete(Folder, True)
    End Sub

End Class
