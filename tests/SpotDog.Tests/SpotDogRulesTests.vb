''' <summary>The rules that the jobs of 001's main window rest on.</summary>
Public Class SpotDogRulesTests
    Inherits TestSupport

    ''' <summary>
    ''' Entities in SpotDog.xml are shown decoded and written back encoded, while apostrophes and
    ''' quotes stay raw. Two Edit presses with no change in between leave the SD_Movies line of
    ''' filters.xml exactly as loaded.
    ''' </summary>
    <Fact>
    Public Sub FilterReadAndSavedAgainKeepsItsTextAndEscapesTitlesAndNotes()
        Dim form = StartSpotDog(spotDog:=SpotDogXml.Replace("¦Alien¦Heat", "¦Alien &amp; Co &lt;1&gt;¦Heat 'n ""Dust""").Replace("¦Scary (Top)¦", "¦Scary &gt; Heat (Top)¦it's"))
        form.cmbSpotDogFilters.Text = "SD_Movies"
        Dim shown = Rows(form)
        Assert.Equal({"Alien & Co <1>|Alien|Scary > Heat (Top)", "Heat 'n ""Dust""|Heat&Disable|it's"}, shown)
        form.btnEdit.PerformClick()
        form.btnEdit.PerformClick()
        form.btnSave.PerformClick()
        ' Element 1 of the split is the SD_Movies line, trimmed of its indent.
        Assert.Contains(FiltersXml.Split(CChar(vbLf))(1).Trim(), ReadFile("filters.xml"))
        Assert.Contains("¦Alien &amp; Co &lt;1&gt;¦", ReadFile("SpotDog.xml"))
        Assert.Contains("¦Scary &gt; Heat (Top)¦", ReadFile("SpotDog.xml"))
        ' This form is started without rewriting the files, so it reads what the first form saved.
        Dim again = Start(Of Global.SpotDog.Form1)()
        again.cmbSpotDogFilters.Text = "SD_Movies"
        Assert.Equal(shown, Rows(again))
        Assert.True(again.DataGridView1.Rows(0).DefaultCellStyle.Font.Bold)
    End Sub

    <Fact>
    Public Sub FilterWithoutTitlesIsStrippedOfSpacesAndGetsTheTitleClause()
        ' The spaces inside the brackets and the doubled spaces go, and so does the space before
        ' ">". For example, "( Cat = 1  AND  Size > 5 )" becomes "(Cat = 1 AND Size> 5". The title
        ' group is then appended inside the outer brackets.
        Dim form = StartSpotDog(FiltersXml.Replace("<![CDATA[Cat = 1]]>", "<![CDATA[( Cat = 1  AND  Size > 5 )]]>"))
        form.cmbSpotDogFilters.Text = "SD_Series"
        Assert.Equal(0, form.DataGridView1.RowCount)
        ' Loading a filter without titles is not counted as a change.
        Assert.False(form.btnSave.Enabled)
        form.txtTitle.Text = "Lost"
        form.btnAddTitle.PerformClick()
        form.btnSave.PerformClick()
        Assert.Contains("<![CDATA[(Cat = 1 AND Size> 5 AND ((Title LIKE '%Lost%')))]]>", ReadFile("filters.xml"))
    End Sub

    <Fact>
    Public Sub RemovingEveryTitleDropsTheTitleClause()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        For i = 1 To 2
            form.btnDelTitle.PerformClick()
            form.btnMsgBoxLeft.PerformClick()
        Next
        ' With no rows left there is nothing to edit, and the save keeps only the clause without
        ' its title group.
        Assert.False(form.btnEdit.Enabled)
        form.btnSave.PerformClick()
        Assert.Contains("<![CDATA[(Cat = 0)]]>", ReadFile("filters.xml"))
    End Sub

    <Fact>
    Public Sub OnlyNamesHoldingSDOrNamedSpotDogAreSpotDogFilters()
        ' "SD" is matched case-sensitively anywhere in a name ("xSD_y" qualifies, "sd_b" does
        ' not), while "SpotDog" must match whole ("SpotDogs" does not).
        Dim filters = "<Filters>" & String.Concat({"SD_A", "xSD_y", "SpotDog", "SpotDogs", "sd_b"}.Select(Function(n) "<Filter Name=""" & n & """><![CDATA[(Cat = 1)]]></Filter>")) & "</Filters>"
        Dim form = StartSpotDog(filters)
        Assert.Equal({"SD_A", "SpotDog", "xSD_y"}, form.cmbSpotDogFilters.Items.Cast(Of String))
        Assert.Equal(5, form.cmbOtherFilters.Items.Count)
    End Sub

    <Fact>
    Public Sub MissingTitlesAndNotesArePaddedWithTheFilterText()
        ' Only one title and no notes are stored. The second row takes its title from the filter
        ' text, and padding counts as a change, so Save is enabled.
        Dim form = StartSpotDog(spotDog:="<SpotDog><Titles Name=""SD_Movies"">¦Alien</Titles><Notes Name=""SD_Movies""></Notes></SpotDog>")
        form.cmbSpotDogFilters.Text = "SD_Movies"
        Assert.Equal({"Alien|Alien|", "Heat&Disable|Heat&Disable|"}, Rows(form))
        Assert.True(form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub CopyModeWarnsWhenTheTargetIsNotEmpty()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Series"
        form.chkCopyMode.Checked = True
        ' SD_Movies already has rows, so copying into it is stopped with a warning.
        form.cmbSpotDogFilters.Text = "SD_Movies"
        Assert.True(form.pnlMsgBox.Visible)
        Assert.Equal("""SD_Movies"" is not empty!", form.lblMsgBoxMsg.Text)
    End Sub

    <Fact>
    Public Sub RenameOntoAnExistingNameIsRefused()
        Dim form = StartSpotDog()
        form.btnRenameFilter.PerformClick()
        form.cmbOtherFilters.Text = "Music"
        form.txtRenSpotnetFilter.Text = "SD_Movies"
        form.btnApplyRename.PerformClick()
        Assert.Equal("Filter already exists!", form.lblMsgBoxMsg.Text)
        ' The refused rename leaves filters.xml unchanged to the byte.
        Assert.Equal(FiltersXml, ReadFile("filters.xml"))
    End Sub

    <Fact>
    Public Sub RestoreWithUnsavedChangesAsksFirst()
        Dim form = StartSpotDog()
        form.btnBackup.PerformClick()
        form.btnMakeBackup.PerformClick()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.btnDelTitle.PerformClick()
        form.btnMsgBoxLeft.PerformClick()
        form.btnRestoreBackup.PerformClick()
        Assert.Equal("Are you sure to restore last backup?", form.lblMsgBoxMsg.Text)
        ' The right button keeps the unsaved deletion (1 row), and the left button restores the
        ' backup (2 rows).
        form.btnMsgBoxRight.PerformClick()
        Assert.Equal(1, form.DataGridView1.RowCount)
        form.btnRestoreBackup.PerformClick()
        form.btnMsgBoxLeft.PerformClick()
        Assert.Equal(2, form.DataGridView1.RowCount)
    End Sub
End Class
