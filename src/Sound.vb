' Plays audio through the Windows CE PlaySound function in CoreDll.dll, either from a file path or
' from bytes read out of a stream. Each play and stop method checks m_fileName: when it is set,
' the string call is used with SND_FILENAME; otherwise the byte-array call is used with
' SND_MEMORY.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.IO

Public Class Sound
    Private m_soundBytes As Byte()
    Private m_fileName As String

    ''' <summary>
    ''' Both declarations bind the same native PlaySound entry point and differ only in marshalling
    ''' the first argument as a string or as a byte array.
    ''' </summary>
    Declare Function WCE_PlaySound Lib "CoreDll.dll" _
    Alias "PlaySound" (ByVal szSound As String, _
    ByVal hMod As IntPtr, ByVal flags As Integer) As Integer

    Declare Function WCE_PlaySoundBytes Lib "CoreDll.dll" _
       Alias "PlaySound" (ByVal szSound As Byte(), ByVal hMod As IntPtr, _
            ByVal flags As Integer) As Integer

    Private Enum Flags
        SND_SYNC = &H0
        SND_ASYNC = &H1
        SND_NODEFAULT = &H2
        SND_MEMORY = &H4
        SND_LOOP = &H8
        SND_NOSTOP = &H10
        SND_PURGE = &H40
        SND_APPLICATION = &H80
        SND_NOWAIT = &H2000
        SND_ALIAS = &H10000
        SND_ALIAS_ID = &H110000
        SND_FILENAME = &H20000
        SND_RESOURCE = &H40004
    End Enum

    Public Property fName() As String
        Get
            Return m_fileName
        End Get
        Set(ByVal Value As String)
            m_fileName = Value
            ' Clearing the bytes means a sound given a name plays from that file from then on.
            m_soundBytes = Nothing
        End Set
    End Property

    Public Sub New(ByVal fileName As String)
        Me.m_fileName = fileName
    End Sub
    Public Sub New(ByVal stream As Stream)
        ' Reads the stream's length in a single Read call, then clears the name so the play
        ' methods fall through to the byte buffer.
        ReDim m_soundBytes(CInt(stream.Length))
        stream.Read(m_soundBytes, 0, CInt(stream.Length))
        Me.m_fileName = Nothing
    End Sub

    'Clears anything in the sound buffer and plays the selected sound.
    Public Function Play() As Integer
        If Not (m_fileName Is Nothing) Then _
            Return WCE_PlaySound(m_fileName, IntPtr.Zero, Flags.SND_FILENAME Or Flags.SND_ASYNC)
        Return WCE_PlaySoundBytes(m_soundBytes, IntPtr.Zero, Flags.SND_MEMORY Or Flags.SND_ASYNC)
    End Function
    Public Function PlayNoStop() As Integer
        ' Without SND_ASYNC, this call blocks until the sound finishes.
        If Not (m_fileName Is Nothing) Then _
            Return WCE_PlaySound(m_fileName, IntPtr.Zero, Flags.SND_FILENAME)
        Return WCE_PlaySoundBytes(m_soundBytes, IntPtr.Zero, Flags.SND_MEMORY)
    End Function
    Public Function QuePlay() As Integer
        ' SND_NOSTOP asks PlaySound not to interrupt a sound that is already playing.
        If Not (m_fileName Is Nothing) Then _
            Return WCE_PlaySound(m_fileName, IntPtr.Zero, Flags.SND_FILENAME Or Flags.SND_NOSTOP)
        Return WCE_PlaySoundBytes(m_soundBytes, IntPtr.Zero, Flags.SND_MEMORY Or Flags.SND_NOSTOP)
    End Function
    'Stops any sound from playing.
    Public Sub StopPlay()
        If Not (m_fileName Is Nothing) Then
            ' Passing Nothing together with SND_PURGE stops playback.
            WCE_PlaySound(Nothing, IntPtr.Zero, Flags.SND_FILENAME Or Flags.SND_PURGE Or Flags.SND_ASYNC)
        Else
            WCE_PlaySoundBytes(Nothing, IntPtr.Zero, Flags.SND_MEMORY Or Flags.SND_PURGE Or Flags.SND_ASYNC)
        End If
    End Sub
End Class
