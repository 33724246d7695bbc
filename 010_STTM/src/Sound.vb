Imports System.IO
Imports System.Reflection
Public Class Sound

    Public Declare Ansi Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName() As Byte, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer

    Private Shared SND_MEMORY As Integer = 1
    Private Shared SND_ASYNC As Integer = 4
    Private Shared SoundHandle As GCHandle

    ''' <summary>
    ''' Loads the embedded resource named by the assembly name, a dot and wav, reads it into memory
    ''' and starts playing it without waiting; an unknown name returns silently.
    ''' </summary>
    Public Shared Sub PlayWavResource(ByVal wav As String)
        'get wav from resource, play it
        Dim TheSound As Stream
        Dim executingAssembly As String = Assembly.GetExecutingAssembly.GetName.Name.ToString
        TheSound = Assembly.GetExecutingAssembly.GetManifestResourceStream(executingAssembly & "." & wav)
        If TheSound Is Nothing Then
            Return
        End If
        ' VB sizes the array by its upper bound, so it holds one byte more than the stream, and
        ' that last byte stays zero.
        Dim AudioBuffer(CInt(TheSound.Length)) As Byte
        TheSound.Read(AudioBuffer, 0, CInt(TheSound.Length))
        TheSound.Close()
        ' The buffer stays pinned because asynchronous playback keeps reading it after PlaySound
        ' returns; the previous handle is freed only once the new sound has replaced the old one.
        Dim NewHandle As GCHandle = GCHandle.Alloc(AudioBuffer, GCHandleType.Pinned)
        PlaySound(AudioBuffer, 0, SND_MEMORY Or SND_ASYNC)
        If SoundHandle.IsAllocated Then SoundHandle.Free()
        SoundHandle = NewHandle
    End Sub

End Class
