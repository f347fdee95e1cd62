Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Window places, export choices and smart playlists, kept in a file in the user's application data folder between
''' runs. testMode holds for one run only.
''' </summary>
<Serializable()>
Public Class AppSettings
    Public csplWindowLocation As Point
    Public csplWindowSize As Size
    Public impcWindowLocation As Point
    Public impcWindowSize As Size
    Public xpasWindowLocation As Point
    Public xpasWindowSize As Size
    Public xpasM3U As Boolean
    Public xpasPLS As Boolean
    Public xpasCopy As Boolean
    Public xpasRelative As Boolean
    Public xpasPath As String
    Public rmtWindowLocation As Point
    Public rmtWindowSize As Size
    Public rmtSplit As Integer
    Public id3eWindowLocation As Point
    Public id3eWindowSize As Size
    Public smartPlaylists As New List(Of SmartPlaylist)
    <NonSerialized()> Public testMode As Boolean

    Public Shared ReadOnly Property FileName As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "APE4TraktorPro", "settings.bin")
        End Get
    End Property

    Public Shared Function Load() As AppSettings
        If Not File.Exists(FileName) Then Return New AppSettings
        Using stream As FileStream = File.OpenRead(FileName)
            Return CType(New BinaryFormatter().Deserialize(stream), AppSettings)
        End Using
    End Function

    Public Sub Save()
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        Using stream As FileStream = File.Create(FileName)
            Call New BinaryFormatter().Serialize(stream, Me)
        End Using
    End Sub
End Class
