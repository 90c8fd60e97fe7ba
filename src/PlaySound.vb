Imports System.Runtime.InteropServices
Imports System.IO

Public Class PlaySound
    <DllImport("coredll.dll")> _
    Private Shared Function PlaySoundW(ByVal szSound() As Byte, ByVal hMod As IntPtr, ByVal playSoundFlags As Integer) As Integer
    End Function

    ' Keeps the buffer of the sound that plays in place; freed once the next sound has started.
    Private Shared Gepinnt As GCHandle

    Public Shared Sub Sound_Play(ByVal Nummer As Object)
        Dim s As Stream
        If Nummer = 1 Then s = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("Slipu.Gewonnen.wav")
        Dim byt(CInt(s.Length)) As Byte
        s.Read(byt, 0, CInt(s.Length))
        s.Close()
        If Nummer = 1 And Spielfläche.Sound Then
            ' Flags 5 combine asynchronous and in-memory playback, so the buffer must hold the
            ' whole WAV file and stay pinned after the call returns, while the sound plays.
            Dim Vorher As GCHandle = Gepinnt
            Gepinnt = GCHandle.Alloc(byt, GCHandleType.Pinned)
            PlaySoundW(byt, IntPtr.Zero, 5)
            If Vorher.IsAllocated Then Vorher.Free()
        End If
    End Sub
End Class
