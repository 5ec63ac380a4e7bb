' Stand-in for Bentley MicroStation's COM interop (namespace MicroStationDGN). MicroStation is a
' CAD host that cannot run here. This library only lets NavImport's code run: it records every
' call, one line each, in "<design file>.log" beside the design file (OPEN, COMMAND, KEYIN, RESET,
' POINT x y z view, CLOSE, QUIT), with numbers in the invariant culture. It draws nothing.
Imports System.Globalization
Imports System.IO

Public Structure Point3d
    Public X As Double
    Public Y As Double
    Public Z As Double
End Structure

Public Enum MsdV7Action
    msdV7ActionAskUser = 1
End Enum

Public Class Application
    Private ReadOnly LogLock As New Object
    Private LogPath As String
    Private DesignFileOpen As DesignFile
    Private HasQuit As Boolean

    Public ReadOnly Property CadInputQueue As CadInputQueue

    Public Sub New()
        CadInputQueue = New CadInputQueue(Me)
    End Sub

    Public ReadOnly Property HasActiveDesignFile As Boolean
        Get
            ' As with MicroStation once it has quit, a quit instance fails when asked for its file.
            If HasQuit Then Throw New Runtime.InteropServices.COMException("The RPC server is unavailable.")
            Return DesignFileOpen IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property ActiveDesignFile As DesignFile
        Get
            Return DesignFileOpen
        End Get
    End Property

    ''' <summary>The stand-in runs inside the calling program, so its process is that one.</summary>
    Public ReadOnly Property ProcessID As Integer
        Get
            Return Process.GetCurrentProcess().Id
        End Get
    End Property

    Public Function OpenDesignFile(DesignFileName As String, [ReadOnly] As Boolean, V7Action As MsdV7Action) As DesignFile
        SyncLock LogLock
            LogPath = DesignFileName & ".log"
            File.WriteAllText(LogPath, "")
        End SyncLock
        DesignFileOpen = New DesignFile(Me, DesignFileName)
        Log("OPEN " & DesignFileName)
        Return DesignFileOpen
    End Function

    Public Sub Quit()
        Log("QUIT")
        HasQuit = True
    End Sub

    Friend Sub Closed()
        Log("CLOSE " & DesignFileOpen.FullName)
        DesignFileOpen = Nothing
    End Sub

    Friend Sub Log(text As String)
        SyncLock LogLock
            If LogPath IsNot Nothing Then File.AppendAllText(LogPath, text & Environment.NewLine)
        End SyncLock
    End Sub
End Class

Public Class DesignFile
    Private ReadOnly Owner As Application

    Public ReadOnly Property FullName As String

    Friend Sub New(app As Application, name As String)
        Owner = app
        FullName = name
    End Sub

    Public Sub Close()
        Owner.Closed()
    End Sub
End Class

Public Class CadInputQueue
    Private ReadOnly Owner As Application

    Friend Sub New(app As Application)
        Owner = app
    End Sub

    Public Sub SendCommand(Command As String)
        Owner.Log("COMMAND " & Command)
    End Sub

    Public Sub SendKeyin(Keyin As String)
        Owner.Log("KEYIN " & Keyin)
    End Sub

    Public Sub SendReset()
        Owner.Log("RESET")
    End Sub

    Public Sub SendDataPoint(Point As Point3d, View As Integer)
        Owner.Log(String.Format(CultureInfo.InvariantCulture, "POINT {0} {1} {2} {3}", Point.X, Point.Y, Point.Z, View))
    End Sub
End Class
