''' <summary>
''' Filters track XML elements from a collection and keeps those for which every condition's Result
''' is true. The constructor fixes the field names and their types, and maps each type to an ordered
''' list of comparer labels. The Process helpers match a condition's Comparer text against those
''' labels by position, so the order of each list carries meaning. Process runs each track through
''' all conditions, with each helper writing Result back onto its Condition, then GetState reads
''' those shared results before the track is cached in mTracks. The cache is reused between calls
''' until Dirtify or deserialization marks it dirty.
''' </summary>
<Serializable()> _
Public Class SmartPlaylist

    Private mName As String
    Private mDescription As String
    ''' <summary>
    ''' Maps each field name to its value type. Process picks a helper by this type, and the keys
    ''' must match the Select Case labels in the helpers.
    ''' </summary>
    Private mFields As New Dictionary(Of String, Type)
    ''' <summary>
    ''' Comparer labels per value type. The helpers test a condition's Comparer against index
    ''' positions in these lists, so reordering a list changes what each condition means.
    ''' </summary>
    Private mComparers As New Dictionary(Of System.Type, List(Of String))
    Private mConditions As New List(Of Condition)
    ''' <summary>
    ''' Starts True so the first Process call always runs a full scan.
    ''' </summary>
    Private mIsDirty As Boolean = True
    ' The cached tracks are not saved with the settings; a loaded playlist scans again.
    <NonSerialized()> Private mTracks As New List(Of XElement)

    Public Sub New()
        mFields.Add("Album", GetType(String))
        mFields.Add("Artist", GetType(String))
        mFields.Add("BPM", GetType(Single))
        mFields.Add("Comment", GetType(String))
        mFields.Add("Duration", GetType(Integer))
        mFields.Add("File Name", GetType(String))
        mFields.Add("File Path", GetType(String))
        mFields.Add("Genre", GetType(String))
        mFields.Add("Key", GetType(String))
        mFields.Add("Rating", GetType(DrawStars))
        mFields.Add("Title", GetType(String))
        mFields.Add("Year", GetType(Integer))
        mFields.Add("Item", GetType(List(Of String)))
        mFields.Add("Exists", GetType(Boolean))

        ' Integer, Single and DrawStars share the same six labels in the same order, which
        ' ProcessNumber relies on when it reads indexes 0 to 5.
        mComparers.Add(GetType(Integer), {"Equals", "Equals or is above", "Equals or is below", "Is above", "Is below", "Does not equal"}.ToList)
        mComparers.Add(GetType(Single), {"Equals", "Equals or is above", "Equals or is below", "Is above", "Is below", "Does not equal"}.ToList)
        mComparers.Add(GetType(DrawStars), {"Equals", "Equals or is above", "Equals or is below", "Is above", "Is below", "Does not equal"}.ToList)
        ' ProcessString reads indexes 0 to 7 of this list in exactly this order.
        mComparers.Add(GetType(String), {"Begins with", "Ends With", "Contains", "Equals", "Does not equal", "Does not contain", "Does not end with", "Does not begin with"}.ToList)
        mComparers.Add(GetType(List(Of String)), {"Appears in", "Does not appear in"}.ToList)
        ' ProcessBoolean treats index 0 as the comparer that requires the file to exist.
        mComparers.Add(GetType(Boolean), {"Yes", "No"}.ToList)
    End Sub

    Public Property Name As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property

    Public Property Description As String
        Get
            Return mDescription
        End Get
        Set(value As String)
            mDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the list does not mark the playlist dirty, so Process keeps returning the old
    ''' cache until Dirtify is called or force is passed.
    ''' </summary>
    Public Property Conditions As List(Of Condition)
        Get
            Return mConditions
        End Get
        Set(ByVal value As List(Of Condition))
            mConditions = value
        End Set
    End Property

    Public ReadOnly Property Fields As Dictionary(Of String, Type)
        Get
            Return mFields
        End Get
    End Property

    Public ReadOnly Property Comparers As Dictionary(Of System.Type, List(Of String))
        Get
            Return mComparers
        End Get
    End Property

    ''' <summary>
    ''' Default property, so playlist(type) returns the matching pair. Types are matched by
    ''' reference, and a type with no entry throws instead of returning an empty list.
    ''' </summary>
    Default Public ReadOnly Property ComparersOf(ByVal type As System.Type) As KeyValuePair(Of System.Type, List(Of String))
        Get
            Dim query = From c In mComparers _
                   Where c.Key Is type _
                   Select c

            If query.Count > 0 Then
                Return query.Single
            Else
                Throw New Exception("No comparers for given data type")
            End If
        End Get
    End Property

    ''' <summary>
    ''' With no conditions the count is zero and every track passes. The result is only meaningful
    ''' right after Process has written Result for the current track.
    ''' </summary>
    Public Function GetState() As Boolean
        Return (From c In mConditions Where c.Result = False Select c).Count = 0 ' If there is not a single condition which returns false, the playlist is true
    End Function

    ''' <summary>
    ''' When the cache is clean and force is False, the cached list is returned untouched and tracks
    ''' is ignored. The returned list is the same instance exposed by Tracks.
    ''' </summary>
    Public Function Process(collection As NMLFile, Optional force As Boolean = False, Optional tracks As IEnumerable(Of XElement) = Nothing) As IEnumerable(Of XElement)
        If mIsDirty OrElse force Then
            ' A full rescan happens when dirty, when the cache is empty, or when no tracks are
            ' passed; it empties the cache first. Otherwise only the passed tracks are dropped
            ' from the cache and tested again, and they are re-added if they still match.
            If mIsDirty OrElse mTracks.Count = 0 OrElse tracks Is Nothing Then
                tracks = collection.Tracks()
                mTracks.Clear()
            Else
                For Each track In tracks
                    ' Drops each passed track from the cache so it is not duplicated if it matches
                    ' again below.
                    mTracks.Remove(track)
                Next
            End If

            ' Discards each condition's playlist-track list so it is rebuilt from the current
            ' collection on the first track of this run.
            For Each cnd In mConditions
                cnd.Tracks = Nothing
            Next

            For Each track In tracks
                ' For each track, conditions are evaluated field by field. A condition whose
                ' FieldName is not a key here is never evaluated and keeps its previous Result,
                ' which defaults to False.
                For Each field In mFields
                    If field.Key = "Item" Then
                        For Each cnd In (From c In mConditions Where c.FieldName = field.Key Select c)
                            ' Built lazily on the first track and reused for every later track in
                            ' the same run.
                            If cnd.Tracks Is Nothing Then
                                cnd.Tracks = New List(Of XElement)
                                ' Values holds the playlist names to match against each playlist's
                                ' NAME attribute.
                                For Each pl In (From p In collection.Playlists() Where cnd.Values.Contains(p.@NAME) Select p)
                                    ' Joins each playlist entry's PRIMARYKEY KEY to the track
                                    ' whose GetTrackFileName(e, False) string is equal, so only
                                    ' exact key matches are collected.
                                    cnd.Tracks.AddRange((From pli In pl...<ENTRY> Join e In collection.Tracks() On pli...<PRIMARYKEY>.@KEY Equals NMLFile.GetTrackFileName(e, False) Select e).ToList)
                                Next
                            End If
                            Select Case cnd.Comparer.ToString
                                Case mComparers(mFields(field.Key))(0) '= "Appears in"
                                    cnd.Result = cnd.Tracks.Contains(track)
                                Case mComparers(mFields(field.Key))(1) '= "Does not appear in"
                                    cnd.Result = Not cnd.Tracks.Contains(track)
                            End Select
                        Next

                    ElseIf field.Value Is GetType(String) Then ' TEXT CONDITIONS (Title, Artist, Genre)
                        For Each cnd In (From c In mConditions Where c.FieldName = field.Key Select c)
                            ProcessString(cnd, track)
                        Next

                    ElseIf field.Value Is GetType(Integer) OrElse field.Value Is GetType(Single) OrElse field.Value Is GetType(DrawStars) Then
                        For Each cnd In (From c In mConditions Where c.FieldName = field.Key Select c)
                            ProcessNumber(cnd, track)
                        Next

                    ElseIf field.Value Is GetType(Boolean) Then
                        For Each cnd In (From c In mConditions Where c.FieldName = field.Key Select c)
                            ProcessBoolean(cnd, track)
                        Next

                    End If
                Next

                ' Every evaluated condition now holds its result for this track, so GetState
                ' reflects this track alone.
                If GetState() Then
                    mTracks.Add(track)
                End If
            Next

            ' A forced partial refresh also clears the flag, so later unforced calls return the
            ' cache as it now stands.
            mIsDirty = False
        End If

        Return mTracks
    End Function

    Private Sub ProcessString(c As Condition, track As XElement)
        ' Missing attributes come back as Nothing. Mapping them to "" keeps ToLower from failing,
        ' and an absent field then compares as empty text.
        Dim attrValue = Function(s As String)
                            Return If(s Is Nothing, "", s)
                        End Function
        Dim subject = ""
        ' An empty value makes "Begins with", "Ends With", "Contains" and "Equals" behave
        ' differently. For example, value "" with "Begins with" matches every track, while
        ' "Equals" matches only tracks whose field is empty.
        Dim value = attrValue.Invoke(c.Value).ToLower

        ' set subject
        Select Case c.FieldName
            Case "Album"
                subject = attrValue.Invoke(track.<ALBUM>.@TITLE).ToLower
            Case "Artist"
                subject = attrValue.Invoke(track.@ARTIST).ToLower
            Case "Comment"
                subject = attrValue.Invoke(track.<INFO>.@COMMENT).ToLower
            Case "File Name"
                ' These two subjects are not lowercased here. Every comparison below either
                ' ignores case or lowercases the subject itself, so the result is the same.
                subject = IO.Path.GetFileNameWithoutExtension(NMLFile.GetTrackFileName(track, True))
            Case "File Path"
                subject = IO.Path.GetDirectoryName(NMLFile.GetTrackFileName(track, True))
            Case "Genre"
                subject = attrValue.Invoke(track.<INFO>.@GENRE).ToLower
            Case "Key"
                subject = attrValue.Invoke(track.<INFO>.@KEY).ToLower
            Case "Title"
                subject = attrValue.Invoke(track.@TITLE).ToLower
        End Select

        ' compare subject with value
        Select Case c.Comparer.ToString
            Case mComparers(mFields(c.FieldName))(0) '= "Begins with"
                c.Result = subject.StartsWith(value, StringComparison.CurrentCultureIgnoreCase)
            Case mComparers(mFields(c.FieldName))(1) '= "Ends With"
                c.Result = subject.EndsWith(value, StringComparison.CurrentCultureIgnoreCase)
            Case mComparers(mFields(c.FieldName))(2) '= "Contains"
                c.Result = subject.ToLower.Contains(value)
            Case mComparers(mFields(c.FieldName))(3) '= "Equals"
                c.Result = subject.ToLower = value
            Case mComparers(mFields(c.FieldName))(4) '= "Does not equal"
                c.Result = subject.ToLower <> value
            Case mComparers(mFields(c.FieldName))(5) '= "Does not contain"
                c.Result = Not subject.ToLower.Contains(value)
            Case mComparers(mFields(c.FieldName))(6) '= "Does not end with"
                c.Result = Not subject.EndsWith(value, StringComparison.CurrentCultureIgnoreCase)
            Case mComparers(mFields(c.FieldName))(7) '= "Does not begin with"
                c.Result = Not subject.StartsWith(value, StringComparison.CurrentCultureIgnoreCase)
        End Select
    End Sub

    Private Sub ProcessNumber(c As Condition, track As XElement)
        Dim subject As Single = 0
        ' The string is converted to Single implicitly, so a non-numeric value makes the
        ' conversion throw.
        Dim value As Single = c.Value

        ' set subject
        Select Case c.FieldName
            Case "BPM"
                subject = track.<TEMPO>.@BPM
            Case "Duration"
                subject = track.<INFO>.@PLAYTIME
            Case "Year"
                subject = NMLFile.TraktorDateToDate(track).Year
            Case "Rating"
                ' The RANKING attribute is scaled down by 51. For example, 153 gives 3 and 255
                ' gives 5, and these results are compared against the condition's value.
                subject = track.<INFO>.@RANKING / 51
        End Select

        ' compare subject with value
        Select Case c.Comparer.ToString
            Case mComparers(mFields(c.FieldName))(0) '= "Equals"
                ' Exact Single equality, so a fractional BPM such as 127.5 does not equal a value
                ' of 128.
                c.Result = subject = value
            Case mComparers(mFields(c.FieldName))(1) '= "Equals or is above"
                c.Result = subject >= value
            Case mComparers(mFields(c.FieldName))(2) '= "Equals or is below"
                c.Result = subject <= value
            Case mComparers(mFields(c.FieldName))(3) '= "Is above"
                c.Result = subject > value
            Case mComparers(mFields(c.FieldName))(4) '= "Is below"
                c.Result = subject < value
            Case mComparers(mFields(c.FieldName))(5) '= "Does not equal"
                c.Result = subject <> value
        End Select
    End Sub

    Private Sub ProcessBoolean(c As Condition, track As XElement)

        ' An empty value takes the comparer's text, as the dialog stores it.
        If c.Value = "" Then
            c.Value = c.Comparer
        End If

        ' Existence is checked on disk for every track on every scan.
        Dim fileExists = IO.File.Exists(NMLFile.GetTrackFileName(track, True))
        ' The comparer decides: "Yes" requires the file to exist, "No" requires it to be missing.
        Dim value As Boolean = c.Comparer = mComparers(mFields(c.FieldName))(0) '= "Yes"

        ' compare subject with value
        c.Result = fileExists = value
    End Sub

    <Runtime.Serialization.OnDeserialized()>
    Private Sub OnDeserialized(ByVal context As Runtime.Serialization.StreamingContext)
        mTracks = New List(Of XElement)
        mIsDirty = True
    End Sub

    Public ReadOnly Property IsDirty As Boolean
        Get
            Return mIsDirty
        End Get
    End Property

    ''' <summary>
    ''' Clears the cache in place, so any list previously returned by Process or Tracks becomes
    ''' empty too.
    ''' </summary>
    Public Sub Dirtify()
        mIsDirty = True
        mTracks.Clear()
    End Sub

    ''' <summary>
    ''' The same list instance that Process fills and returns.
    ''' </summary>
    Public ReadOnly Property Tracks As List(Of XElement)
        Get
            Return mTracks
        End Get
    End Property

    <Serializable()>
    Public Class Condition
        Private mFieldName, mComparer As String
        Private mValue As String
        Private mValues As List(Of String)
        ''' <summary>
        ''' Per-run list of tracks from the named playlists. It is not saved with the settings, and
        ''' Process resets it at the start of each scan.
        ''' </summary>
        <NonSerialized()> Private mTracks As List(Of XElement)
        Private mResult As Boolean

        ''' <summary>
        ''' Values starts as an empty list, so an "Item" condition built this way finds no playlist
        ''' tracks.
        ''' </summary>
        Public Sub New(fieldName As String, comparer As String, value As String)
            mFieldName = fieldName
            mComparer = comparer
            mValue = value
            mValues = New List(Of String)
        End Sub

        ''' <summary>
        ''' Value is left as Nothing here. ProcessString treats that as empty text, and
        ''' ProcessBoolean fills it from Comparer.
        ''' </summary>
        Public Sub New(fieldName As String, comparer As String, values As List(Of String))
            mFieldName = fieldName
            mComparer = comparer
            mValues = values
        End Sub

        Public ReadOnly Property FieldName As String
            Get
                Return mFieldName
            End Get
        End Property

        Public ReadOnly Property Comparer As String
            Get
                Return mComparer
            End Get
        End Property

        Public Property Value As String
            Get
                Return mValue
            End Get
            Set(value As String)
                mValue = value
            End Set
        End Property

        Public Property Values As List(Of String)
            Get
                Return mValues
            End Get
            Set(value As List(Of String))
                mValues = value
            End Set
        End Property

        Public Property Tracks As List(Of XElement)
            Get
                Return mTracks
            End Get
            Set(value As List(Of XElement))
                mTracks = value
            End Set
        End Property

        Public Property Result As Boolean
            Get
                Return mResult
            End Get
            Set(value As Boolean)
                mResult = value
            End Set
        End Property
    End Class


End Class
