''' <summary>The rules that the jobs of 002's line editor rest on.</summary>
Public Class XmlEditorRulesTests
    Inherits TestSupport

    <Fact>
    Public Sub PunctuationCheckCountsEachKindOfBracket()
        Dim form = StartEditor("<Filters>" & vbLf &
            "<Filter Name=""B""><![CDATA[((Cat = 2)]]></Filter>" & vbLf &
            "<Filter Name=""C""><![CDATA[Cat = 2)]]></Filter>" & vbLf &
            "<Filter Name=""D""><![CDATA[[(Cat = 2]]></Filter>" & vbLf &
            "</Filters>")
        Dim expected = {"Missing: 1 x "")"" ?", "Missing: 1 x ""("" ?", "Missing: 1 x ""]"", and 1 x "")"" ?"}
        For i = 0 To 2
            SelectLine(form, i + 1)
            Assert.Equal(expected(i), form.lblValidation.Text)
        Next
    End Sub

    <Fact>
    Public Sub StripSpacesKeepsATitlesLineOnOneLine()
        ' The editor shows this line split into three. Strip spaces joins it back into one list
        ' line with its entries untouched.
        Dim form = StartEditor()
        form.cmbXMLFiles.Text = "SpotDog.xml"
        SelectLine(form, 1)
        form.btnStripSpaces.PerformClick()
        Assert.Equal("  <Titles Name=""SD_Movies"">¦Alien¦Heat</Titles>", form.lbox_Filters.Items(1))
    End Sub

    <Fact>
    Public Sub FirstAndLastLinesStayInPlace()
        Dim form = StartEditor()
        Dim loaded = Lines(form)
        For Each index In {0, 4}
            form.lbox_Filters.SelectedIndex = index
            form.btnUp.PerformClick()
            form.btnDown.PerformClick()
            form.btnCopy.PerformClick()
            form.btnRemove.PerformClick()
        Next
        form.lbox_Filters.SelectedIndex = 1
        form.btnUp.PerformClick()
        form.lbox_Filters.SelectedIndex = 3
        form.btnDown.PerformClick()
        DropLine(form, 2, 0)
        DropLine(form, 2, 4)
        Assert.Equal(loaded, Lines(form))
        Assert.False(form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub BlankLinesAreDroppedOnLoad()
        ' Empty and whitespace-only lines are dropped, leaving one counted filter.
        Dim form = StartEditor("<Filters>" & vbLf & vbLf & "  " & vbLf & "<Filter Name=""A""><![CDATA[(Cat = 2)]]></Filter>" & vbLf & "</Filters>" & vbLf & vbLf)
        Assert.Equal({"<Filters>", "<Filter Name=""A""><![CDATA[(Cat = 2)]]></Filter>", "</Filters>"}, Lines(form))
        Assert.Equal("Number of items: 1", form.lblNrOfFilters.Text)
    End Sub

    <Fact>
    Public Sub FilterLinesSplitAtTheirTagsAndTitlesLinesAtTheirEntries()
        ' The ">" and "[" in "id>[SN:NEW]" and the bracket in the name do not split the line; only
        ' the tags do. A Titles line splits into its tag, its entries and its closing tag.
        Dim form = StartEditor(FiltersXml.Replace("""Music""><![CDATA[(Cat = 2)", """Music (old)""><![CDATA[(id>[SN:NEW] AND Cat = 2)"))
        SelectLine(form, 3)
        Assert.Equal("<Filter Name=""Music (old)"">" & vbLf & "<![CDATA[(id>[SN:NEW] AND Cat = 2)]]>" & vbLf & "</Filter>", form.rtf_XMLEdit.Text.TrimEnd(CChar(vbLf)))
        Assert.Equal("Punctuation seems to be OK...", form.lblValidation.Text)
        form.cmbXMLFiles.Text = "SpotDog.xml"
        SelectLine(form, 1)
        Assert.Equal("<Titles Name=""SD_Movies"">" & vbLf & "¦Alien¦Heat" & vbLf & "</Titles>", form.rtf_XMLEdit.Text.TrimEnd(CChar(vbLf)))
    End Sub
End Class
