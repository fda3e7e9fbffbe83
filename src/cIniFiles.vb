' Reads and writes settings in a Windows INI file through the ANSI kernel32 profile functions. The
' path is fixed at construction and passed to every call. The integer and boolean accessors read
' through GetString and write through WriteString. Each write is followed by a flush of the cached
' file.
Option Explicit On
Imports System.Text


Public Class cIniFiles

#Region " VARIABLES "

    Private strFilename As String

#End Region

#Region " DLLs "

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" _
        (ByVal lpApplicationName As String, _
         ByVal lpKeyName As String, _
         ByVal lpDefault As String, _
         ByVal lpReturnedString As StringBuilder, _
         ByVal nSize As Integer, _
         ByVal lpFileName As String) As Integer

    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" _
        (ByVal lpApplicationName As String, _
         ByVal lpKeyName As String, _
         ByVal lpString As String, _
         ByVal lpFileName As String) As Integer

    Private Declare Ansi Function GetPrivateProfileInt Lib "kernel32.dll" Alias "GetPrivateProfileIntA" _
       (ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, _
        ByVal nDefault As Integer, _
        ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Declares the same export again with Integer parameters, so zeros can be passed as null
    ''' pointers. Null section, key and string make Windows flush its cached copy of the file.
    ''' </summary>
    Private Declare Ansi Function FlushPrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" _
    (ByVal lpApplicationName As Integer, _
     ByVal lpKeyName As Integer, _
     ByVal lpString As Integer, _
     ByVal lpFileName As String) As Integer

#End Region

#Region " SUBs & FUNCTIONs "


    ''' <summary>
    ''' An empty path selects Config.ini in the executable's startup folder.
    ''' </summary>
    Public Sub New(Optional ByVal PathNameFile As String = "")

        If PathNameFile.Length > 0 Then
            Me.strFilename = PathNameFile
        Else
            Me.strFilename = Application.StartupPath & "\Config.ini"
        End If

    End Sub

    Public ReadOnly Property FileName() As String
        Get
            Return Me.strFilename
        End Get
    End Property


    Public Function GetString(ByVal Section As String, ByVal Key As String, Optional ByVal [Default] As String = "") As String
        ' Errors are suppressed, so a failure can leave the result unassigned and return Nothing.
        On Error Resume Next

        Dim strReturnString As StringBuilder
        Dim Length As Integer

        strReturnString = New StringBuilder(256)
        ' Returns the count of characters copied, up to 255. A missing key copies the default, so
        ' an empty default gives 0.
        Length = GetPrivateProfileString(Section, Key, [Default], strReturnString, strReturnString.Capacity, Me.strFilename)

        If Length > 0 Then
            GetString = Microsoft.VisualBasic.Left(strReturnString.ToString, Length).Trim()
        Else
            GetString = [Default]
        End If

    End Function

    Public Function GetInteger(ByVal Section As String, ByVal Key As String, Optional ByVal [Default] As Integer = 0) As Integer
        On Error Resume Next

        ' No default is passed, so a missing key reads as empty, fails IsNumeric and returns
        ' Default. CInt rounds fractions, so "3.7" gives 4.
        Dim sValue As String = Me.GetString(Section, Key)

        If sValue Is Nothing Then sValue = ""

        If IsNumeric(sValue) Then
            GetInteger = CInt(sValue)
        Else
            GetInteger = [Default]
        End If

    End Function

    Public Function GetBoolean(ByVal Section As String, ByVal Key As String, Optional ByVal [Default] As Boolean = False) As Boolean
        On Error Resume Next

        Dim Value As String = Me.GetString(Section, Key)

        ' A missing or blank value becomes "True" or "False". Once lowercased, it makes the match
        ' below return the default.
        If IsNothing(Value) Then
            Value = CType([Default], String)
        End If

        If Value.Trim.Length <= 0 Then
            Value = CType([Default], String)
        End If

        Value = Value.ToLower

        Select Case Value

            ' Anything not listed, such as "n" or "no", is False.
            Case "y", "yes", "s", "si", "sì", "1", "t", "true", "v", "vero", "ya"
                Return True
            Case Else
                Return False
        End Select

    End Function

    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        WritePrivateProfileString(Section, Key, Value, Me.strFilename)
        Me.Flush()
    End Sub

    Public Sub WriteInteger(ByVal Section As String, ByVal Key As String, ByVal Value As Integer)
        Me.WriteString(Section, Key, Value.ToString("0"))
        Me.Flush()
    End Sub

    Public Sub WriteBoolean(ByVal Section As String, ByVal Key As String, ByVal Value As Boolean)
        ' GetBoolean reads "y" and "n" back as True and False.
        Me.WriteString(Section, Key, CType(IIf(Value, "y", "n"), String))
        Me.Flush()
    End Sub

    Private Sub Flush()
        FlushPrivateProfileString(0, 0, 0, Me.strFilename)
    End Sub

#End Region


End Class
