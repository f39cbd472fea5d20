Option Strict On
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.IO

Public Module Sound
    'Signature: name(byte[] data, IntPtr HMOD, int Flags)
    Private Declare Function PlaySound Lib "winmm.dll" Alias "PlaySound" (ByVal data() As Byte, ByVal hMod As IntPtr, ByVal hwFlags As Integer) As Integer

    'Sound Flags used for playing to .dll.
    Private Const SND_ASYNC As Integer = 1
    Private Const SND_MEMORY As Integer = 4
    Private NameSpc As String = "trainer"

    Private ClickSound() As Byte
    Private WavStrm As Stream
    Private WavPin As GCHandle

    Sub PlaySound(ByVal sound As Integer)
        ' Codes outside 0 to 4 keep this default, and 0 plays the wrong-version sound.
        Dim rfile As String = "game_not_found.wav"
        If sound = 0 Then
            rfile = "wrong_version.wav"
        ElseIf sound = 1 Then
            rfile = "activate.wav"
        ElseIf sound = 2 Then
            rfile = "deactivate.wav"
        ElseIf sound = 3 Then
            rfile = "trainer_activated.wav"
        ElseIf sound = 4 Then
            rfile = "game_not_found.wav"
        End If
        Dim TempInt As Integer
        NameSpc = NameSpc.Replace(" ", "_")
        ' Resource names take the form "trainer.activate.wav". A missing resource yields Nothing,
        ' so the next line throws.
        WavStrm = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(NameSpc & "." & rfile)
        ' The bound is inclusive, so a 1000-byte stream gives 1001 elements with the last left
        ' zero.
        ReDim ClickSound(CInt(WavStrm.Length))
        TempInt = WavStrm.Read(ClickSound, 0, CInt(WavStrm.Length))
        WavStrm.Close()
        PlayWav(ClickSound)
    End Sub

    Sub PlayWav(ByVal WavResource() As Byte)
        ' 1 Or 4 = 5: play from the byte array and return without waiting. As winmm reads it
        ' later, it stays pinned until the next sound.
        Dim OldPin As GCHandle = WavPin
        WavPin = GCHandle.Alloc(WavResource, GCHandleType.Pinned)
        PlaySound(WavResource, IntPtr.Zero, SND_ASYNC Or SND_MEMORY)
        If OldPin.IsAllocated Then OldPin.Free()
    End Sub

End Module
