''' <summary>
''' Smart playlists: made in their dialog, kept with the settings, written into the file on Save, and
''' the rules that decide which tracks they list.
''' </summary>
Public Class SmartPlaylistTests

    ''' <summary>
    ''' Titles keeps the order of the tracks it is given.
    ''' </summary>
    Private Shared Function Titles(ByVal tracks As IEnumerable(Of XElement)) As String()
        Return (From t In tracks Select t.@TITLE).ToArray()
    End Function

    ''' <summary>
    ''' Each call builds a new smart playlist and runs it over the shared collection, so no earlier
    ''' result carries over.
    ''' </summary>
    Private Shared Function Matches(ByVal ParamArray conditions() As SmartPlaylist.Condition) As String()
        Dim spl As New SmartPlaylist
        spl.Conditions.AddRange(conditions)
        Return Titles(spl.Process(collection))
    End Function

    <Fact>
    Public Sub ASmartPlaylistMadeInTheDialogIsKeptAndWrittenIntoTheFileOnSave()
        Dim fileName As String = TestCollection.Create()
        Dim spl As New SmartPlaylist
        Using f As New frmCreateSmartPlaylist With {.SmartPlaylist = spl}
            f.Show()
            f.tbcName.TextBox.Text = "Top House"
            ' Fields are set by picking the texts the dialog lists. Add appends a new condition
            ' row to pnlConditions, and Last picks that row.
            f.Condition1.cbcField.ListBox.SelectedItem = "Genre"
            f.Condition1.cbcComparer.ListBox.SelectedItem = "Equals"
            f.Condition1.tbcValue.TextBox.Text = "house"
            f.Condition1.btnAdd.PerformClick()
            Dim rating As Condition = f.pnlConditions.Controls.OfType(Of Condition)().Last()
            rating.cbcField.ListBox.SelectedItem = "Rating"
            rating.cbcComparer.ListBox.SelectedItem = "Equals or is above"
            ' Genre "house" in lower case still matches House, and 4 stars or more leaves only
            ' Alpha.
            rating.rtgRating.Value = 4
            f.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' OK has written the dialog's values into spl, which is why it can be processed here.
        Assert.Equal({"Alpha"}, Titles(spl.Process(collection)))

        settings.smartPlaylists.Add(spl)
        settings.Save()
        settings = AppSettings.Load()
        Dim kept As SmartPlaylist = settings.smartPlaylists.Single()
        ' The reloaded copy keeps the name and, as its result below shows, the conditions.
        Assert.Equal("Top House", kept.Name)

        Using main As New frmMain
            main.OpenCollection(fileName)
            Assert.Equal({"Alpha"}, Titles(kept.Process(collection)))
            ' The flag is forced so that SaveCollection writes. The file then holds the list under
            ' "Smart Playlists" with Alpha's key, yet neither the collection in memory nor the
            ' reloaded file shows that folder as a playlist.
            collection.IsModified = True
            main.SaveCollection()
        End Using
        Dim written As XElement = XDocument.Load(fileName)...<NODE>.Single(Function(n) n.@NAME = "Smart Playlists")
        Assert.Equal("Top House", written.<SUBNODES>.<NODE>.@NAME)
        Assert.Equal({Key(root) & "/:Music/:House/:a.mp3"}, From k In written...<PRIMARYKEY> Select k.@KEY)
        Assert.DoesNotContain(collection.Playlists(), Function(p) p.@NAME = "Smart Playlists")
        Assert.DoesNotContain(New NMLFile(fileName).Playlists(), Function(p) p.@NAME = "Smart Playlists")
    End Sub

    <Fact>
    Public Sub CancelAfterARefusedOKLeavesTheEditedSmartPlaylistAsItWas()
        TestCollection.Create()
        Dim spl As New SmartPlaylist With {.Name = "House"}
        spl.Conditions.Add(New SmartPlaylist.Condition("Genre", "Equals", "House"))
        Using f As New frmCreateSmartPlaylist With {.SmartPlaylist = spl}, answering As Timer = Answer(DialogResult.OK)
            f.Show()
            f.tbcName.TextBox.Text = ""
            f.Condition1.cbcComparer.ListBox.SelectedItem = "Contains"
            f.btnOK.PerformClick()
            ' An empty name makes OK refuse, so DialogResult stays None and the dialog stays open.
            Assert.Equal(DialogResult.None, f.DialogResult)
            ' Cancel must also undo the comparer change, so nothing is written into spl until an
            ' OK succeeds.
            f.btnCancel.PerformClick()
        End Using
        Assert.Equal("House", spl.Name)
        Assert.Equal({"Genre Equals House"}, From c In spl.Conditions Select String.Join(" ", c.FieldName, c.Comparer, c.Value))
    End Sub

    <Fact>
    Public Sub TextRulesIgnoreCase()
        TestCollection.Create()
        ' Case is ignored. "A" matches Ann, "TA" rules out Beta and Delta, and Equals with an
        ' empty value matches the track that has no artist.
        Assert.Equal({"Alpha"}, Matches(New SmartPlaylist.Condition("Artist", "Begins with", "A")))
        Assert.Equal({"Alpha", "Gamma"}, Matches(New SmartPlaylist.Condition("Title", "Does not contain", "TA")))
        Assert.Equal({"Gamma"}, Matches(New SmartPlaylist.Condition("Artist", "Equals", "")))
        Assert.Equal({"Gamma", "Delta"}, Matches(New SmartPlaylist.Condition("Genre", "Ends With", "NO")))
    End Sub

    <Fact>
    Public Sub NumberRulesCompareStarsYearsAndTempo()
        TestCollection.Create()
        ' Both conditions must hold, and Alpha, at 5 stars, fails "below 4".
        Assert.Equal({"Beta", "Gamma"}, Matches(New SmartPlaylist.Condition("Rating", "Is below", "4"), New SmartPlaylist.Condition("Rating", "Is above", "0")))
        Assert.Equal({"Alpha"}, Matches(New SmartPlaylist.Condition("Year", "Equals", "2010")))
        ' "Equals or is above" keeps a tempo of exactly 125.
        Assert.Equal({"Beta", "Gamma"}, Matches(New SmartPlaylist.Condition("BPM", "Equals or is above", "125")))
    End Sub

    <Fact>
    Public Sub ItemRulesFollowTheNamedPlaylists()
        TestCollection.Create()
        ' Item conditions take a list of playlist names as their value, not text.
        Assert.Equal({"Gamma", "Delta"}, Matches(New SmartPlaylist.Condition("Item", "Appears in", New List(Of String) From {"Peak"})))
        Assert.Equal({"Gamma", "Delta"}, Matches(New SmartPlaylist.Condition("Item", "Does not appear in", New List(Of String) From {"Warmup"})))
    End Sub

    <Fact>
    Public Sub ExistsRulesLookForTheFile()
        TestCollection.Create()
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Matches(New SmartPlaylist.Condition("Exists", "Yes", "Yes")))
        ' Delta is the one track whose file is missing.
        Assert.Equal({"Delta"}, Matches(New SmartPlaylist.Condition("Exists", "No", "No")))
        ' The comparer decides where the value is left empty.
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Matches(New SmartPlaylist.Condition("Exists", "Yes", "")))
    End Sub

    <Fact>
    Public Sub EveryRuleMustHold()
        TestCollection.Create()
        ' Peak holds Gamma and Delta, but Delta's file is missing, so only Gamma meets both rules.
        Assert.Equal({"Gamma"}, Matches(New SmartPlaylist.Condition("Item", "Appears in", New List(Of String) From {"Peak"}), New SmartPlaylist.Condition("Exists", "Yes", "Yes")))
    End Sub

    <Fact>
    Public Sub AListStaysUntilDirtified()
        TestCollection.Create()
        Dim spl As New SmartPlaylist
        spl.Conditions.Add(New SmartPlaylist.Condition("Genre", "Equals", "House"))
        Assert.Equal({"Alpha", "Beta"}, Titles(spl.Process(collection)))
        Track("Gamma").<INFO>.@GENRE = "House"
        ' Editing a track does not change a list already processed; Process gives the same result
        ' until Dirtify is called.
        Assert.Equal({"Alpha", "Beta"}, Titles(spl.Process(collection)))
        spl.Dirtify()
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Titles(spl.Process(collection)))
        ' A forced scan of the whole collection lists each match once.
        Assert.Equal({"Alpha", "Beta", "Gamma"}, Titles(spl.Process(collection, True)))
    End Sub
End Class
