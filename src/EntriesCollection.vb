''' <summary>
''' Holds an NMLFile and a sequence of XML elements given at construction, and Entries returns that
''' sequence unchanged.
''' </summary>
Public Class EntriesCollection
    Private mIsModified As Boolean
    Private mEntries As IEnumerable(Of Xml.Linq.XElement)
    Private mCollection As NMLFile

    Public Sub New(ByVal collection As NMLFile, ByVal entries As IEnumerable(Of Xml.Linq.XElement))
        mCollection = collection
        mEntries = entries
    End Sub

    Public Function Entries() As IEnumerable(Of Xml.Linq.XElement)
        Return mEntries
    End Function

End Class
