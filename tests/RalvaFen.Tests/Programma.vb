Imports System.Reflection

' Test helpers: Form1 started as the program starts it, its private members, and the hopper
' stand-in behind socat on a pseudo-terminal linked as COM<n> in the folder the tests run in.
Friend Module Programma

    ' The form shown as at start-up, with Config.ini beside the tests naming COM<port>.
    Function Avvia(port As Integer) As Form1
        Dim form As New Form1()
        form.FILE_CONFIG = Environment.CurrentDirectory & "\Config.ini"
        Call New cIniFiles(form.FILE_CONFIG).WriteInteger("Seriale", "com", port)
        form.Show()
        Return form
    End Function

    Function Chiama(form As Object, name As String, ParamArray args() As Object) As Object
        Return form.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    ' Pumps the form's messages, timer ticks included, until done or ten seconds have gone.
    Sub Attendi(done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(10)
        While Not done() AndAlso Date.Now < limit
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

End Module

Friend Class Linea
    Implements IDisposable

    Private ReadOnly Socat As Process
    Private ReadOnly Link, Log As String

    ' The stand-in answering as product; Nothing leaves a line that only echoes.
    Public Sub New(port As Integer, Optional product As String = "Discriminator")
        Link = IO.Path.GetFullPath("COM" & port)
        Log = Link & ".log"
        IO.File.Delete(Link)
        Dim hopper As String = If(product Is Nothing, "PIPE", "EXEC:mono HopperStub.exe " & product)
        Socat = Process.Start("sh", "-c ""exec socat PTY,link=" & Link & ",raw,echo=0 '" & hopper & "' 2>" & Log & """")
        Attendi(Function() IO.File.Exists(Link))
    End Sub

    ' The frames that reached the stand-in, in hex.
    Public Function Frames() As String
        Using reader As New IO.StreamReader(New IO.FileStream(Log, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            Return reader.ReadToEnd()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
        Socat.WaitForExit()
        IO.File.Delete(Link)
    End Sub

End Class
