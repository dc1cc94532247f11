Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.IO

''' <summary>
''' Plays a WAV embedded in this assembly. SND_MEMORY makes PlaySound treat the bytes as sound
''' data rather than a file name.
''' </summary>
Public Class SimpleSound
    Public Const SND_ASYNC As Integer = &H1
    Public Const SND_MEMORY As Integer = &H4

    <DllImport("Winmm.dll")> _
    Public Shared Function PlaySound(ByVal data As Byte(), ByVal hMod As IntPtr, ByVal dwFlagsas As Int32) As Boolean

    End Function

    ' The bytes of the sound playing now, pinned so that SND_ASYNC playback can read them after
    ' PlaySound returns; freed when the next sound starts.
    Private Shared m_PlayingHandle As GCHandle

    Public Shared Sub PlayWavResource(ByVal wav As String)
        Dim assemblyName As String = System.Reflection.Assembly.GetExecutingAssembly.GetName().Name.ToString
        ' The resource name is "<assembly name>.<wav>". A missing resource returns without
        ' sound.
        Dim s As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream(assemblyName + "." + wav)
        If s Is Nothing Then Exit Sub
        Dim b As Byte() = New Byte(s.Length) {}

        s.Read(b, 0, s.Length)
        ' SND_ASYNC returns before playback ends.
        Dim previousHandle As GCHandle = m_PlayingHandle
        m_PlayingHandle = GCHandle.Alloc(b, GCHandleType.Pinned)
        PlaySound(b, IntPtr.Zero, SND_MEMORY Or SND_ASYNC)
        If previousHandle.IsAllocated Then previousHandle.Free()
    End Sub
End Class
