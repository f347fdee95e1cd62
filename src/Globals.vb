''' <summary>
''' What the windows share: the open collection, the user's settings and a few helpers.
''' </summary>
Module Globals
    ''' <summary>
    ''' The collection that the main window opened.
    ''' </summary>
    Public collection As NMLFile
    Public settings As AppSettings = AppSettings.Load()
    ''' <summary>
    ''' Audio file extensions, without the dot, that the program looks for in folders.
    ''' </summary>
    Public supportedFileTypes As String() = {"mp3", "m4a", "wav", "aif", "aiff", "flac", "ogg", "wma"}

    Public Structure DataWithUnit
        Public value As Double
        Public unit As String
    End Structure

    Public Function IsRunningMono() As Boolean
        Return Type.GetType("Mono.Runtime") IsNot Nothing
    End Function

    ''' <summary>
    ''' 1536 bytes give 1.5 KB: the value is divided by 1024 until it is below 1024 or the units run out.
    ''' </summary>
    Public Function ToBytesWithUnits(ByVal bytes As Long) As DataWithUnit
        Dim units() As String = {"bytes", "KB", "MB", "GB", "TB"}
        Dim ret As New DataWithUnit With {.value = bytes, .unit = units(0)}
        For i As Integer = 1 To units.Length - 1
            If ret.value < 1024 Then Exit For
            ret.value /= 1024
            ret.unit = units(i)
        Next
        Return ret
    End Function
End Module
