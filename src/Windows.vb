' Declares the winmm PlaySound entry point and its flag values so managed code can play sounds
' through the Windows API.
Imports System.Runtime.InteropServices

Public Class Windows

    ' Built-in Sound Flags
    <Flags()> _
    Public Enum SoundFlags
        SND_SYNC = &H0
        SND_ASYNC = &H1
        SND_NODEFAULT = &H2
        SND_MEMORY = &H4
        SND_LOOP = &H8
        SND_NOSTOP = &H10
        SND_NOWAIT = &H2000
        SND_ALIAS = &H10000
        SND_ALIAS_ID = &H110000
        SND_FILENAME = &H20000
        SND_RESOURCE = &H40004
    End Enum

    ''' <summary>
    ''' SetLastError lets a caller read the Win32 error through Marshal.GetLastWin32Error after a
    ''' False return.
    ''' </summary>
    <DllImport("winmm.dll", EntryPoint:="PlaySound", SetLastError:=True)> _
    Public Shared Function PlaySound(ByVal pszSound As String, ByVal hMod As IntPtr, ByVal sf As SoundFlags) As Boolean
    End Function

End Class
