''' <summary>One test for each job of 002's line editor.</summary>
Public Class XmlEditorJobsTests
    Inherits TestSupport

    ''' <summary>
    ''' The five sample lines, opening and closing tags included. TrimEnd removes the final line
    ''' feed so that no empty sixth line is produced.
    ''' </summary>
    Private Shared ReadOnly FilterLines As String() = FiltersXml.TrimEnd().Split(CChar(vbLf))

    <Fact>
    Public Sub StartListsTheLinesOfFiltersXml()
        ' The splitter position is read from settings at the start and written back on close.
        Dim settings = Global.WindowsApplication1.My.MySettings.Default
        settings.SplitterDistance = 300
        Dim form = StartEditor()
        Assert.Equal(FilterLines, Lines(form))
        ' The count covers only the lines between the first and the last: three filters.
        Assert.Equal("Number of items: 3", form.lblNrOfFilters.Text)
        Assert.Equal(300, form.SplitContainer1.SplitterDistance)
        form.SplitContainer1.SplitterDistance = 320
        form.Close()
        Assert.Equal(320, settings.SplitterDistance)
    End Sub

    <Fact>
    Public Sub XmlComboSwitchesToSpotDogXml()
        Dim form = StartEditor()
        form.cmbXMLFiles.Text = "SpotDog.xml"
        ' SpotDog.xml gives four lines, of which two are counted.
        Assert.Equal(SpotDogXml.TrimEnd().Split(CChar(vbLf)), Lines(form))
        Assert.Equal("Number of items: 2", form.lblNrOfFilters.Text)
    End Sub

    <Fact>
    Public Sub SelectedLineIsShownColouredAndChecked()
        Dim form = StartEditor()
        SelectLine(form, 2)
        ' The selected line is shown split at its tags into three lines. The first character, part
        ' of a tag, is coloured blue.
        Assert.Equal("<Filter Name=""SD_Series"">" & vbLf & "<![CDATA[Cat = 1]]>" & vbLf & "</Filter>", form.rtf_XMLEdit.Text.TrimEnd(CChar(vbLf)))
        form.rtf_XMLEdit.Select(0, 1)
        Assert.Equal(Color.Blue.ToArgb(), form.rtf_XMLEdit.SelectionColor.ToArgb())
        Assert.Equal("Punctuation seems to be OK...", form.lblValidation.Text)
    End Sub

    <Fact>
    Public Sub TypingUpdatesTheSelectedLine()
        Dim form = StartEditor()
        ' With no line selected the typing stays in the editor.
        form.rtf_XMLEdit.Text = "7"
        Raise(form.rtf_XMLEdit, "OnKeyPress", New KeyPressEventArgs("7"c))
        Raise(form.rtf_XMLEdit, "OnKeyUp", New KeyEventArgs(Keys.D7))
        form.btnStripSpaces.PerformClick()
        Assert.Equal(FilterLines, Lines(form))
        Assert.False(form.btnSave.Enabled)
        SelectLine(form, 2)
        ' The first "1" in the text is the one in Cat = 1, since "SD_Series" holds no digit.
        form.rtf_XMLEdit.Select(form.rtf_XMLEdit.Text.IndexOf("1"), 1)
        form.rtf_XMLEdit.SelectedText = "7"
        Raise(form.rtf_XMLEdit, "OnKeyPress", New KeyPressEventArgs("7"c))
        Raise(form.rtf_XMLEdit, "OnKeyUp", New KeyEventArgs(Keys.D7))
        ' The edit goes back into the list as one line, with the two-space indent kept.
        Assert.Equal("  <Filter Name=""SD_Series""><![CDATA[Cat = 7]]></Filter>", form.lbox_Filters.Items(2))
        Assert.True(form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub LinesMoveUpAndDownAreCopiedRemovedAndDragged()
        Dim form = StartEditor()
        SelectLine(form, 2)
        form.btnUp.PerformClick()
        Assert.Equal({FilterLines(0), FilterLines(2), FilterLines(1), FilterLines(3), FilterLines(4)}, Lines(form))
        form.btnDown.PerformClick()
        Assert.Equal(FilterLines, Lines(form))
        form.btnCopy.PerformClick()
        ' Copy inserts a duplicate right after the selected line, and the count rises to 4.
        Assert.Equal({FilterLines(0), FilterLines(1), FilterLines(2), FilterLines(2), FilterLines(3), FilterLines(4)}, Lines(form))
        Assert.Equal("Number of items: 4", form.lblNrOfFilters.Text)
        form.btnRemove.PerformClick()
        Assert.Equal(FilterLines, Lines(form))
        DropLine(form, 1, 3)
        Assert.Equal({FilterLines(0), FilterLines(2), FilterLines(3), FilterLines(1), FilterLines(4)}, Lines(form))
        Assert.True(form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub StripSpacesTidiesTheSelectedLine()
        Dim form = StartEditor(FiltersXml.Replace("(Cat = 2)", "[ ( Cat  =  2 )  AND < x > ]"))
        SelectLine(form, 3)
        form.btnStripSpaces.PerformClick()
        ' Spaces after an opening bracket and before a closing one are dropped, and runs of spaces
        ' shrink to one, as in "( Cat  =  2 )" becoming "(Cat = 2)".
        Assert.Equal("  <Filter Name=""Music""><![CDATA[[(Cat = 2) AND <x>]]]></Filter>", form.lbox_Filters.Items(3))
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileBack()
        Dim form = StartEditor()
        SelectLine(form, 3)
        form.btnRemove.PerformClick()
        form.btnSave.PerformClick()
        ' The file is written with line feeds and a final line feed, so only the removed line
        ' differs.
        Assert.Equal(FiltersXml.Replace(FilterLines(3) & vbLf, ""), ReadFile("filters.xml"))
        Assert.False(form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub ReloadAsksWhenUnsaved()
        Dim form = StartEditor()
        SelectLine(form, 3)
        form.btnRemove.PerformClick()
        WriteFile("filters.xml", FiltersXml.Replace("Music", "Radio"))
        form.btnReload.PerformClick()
        Assert.Equal("Made changes will be lost," & vbLf & "are you sure you want to continue?", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxLeft.PerformClick()
        ' The left button (continue) drops the removal and reads the rewritten file.
        Assert.Equal("  <Filter Name=""Radio""><![CDATA[(Cat = 2)]]></Filter>", form.lbox_Filters.Items(3))
    End Sub

    <Fact>
    Public Sub MissingFileShowsTheWarning()
        Dim form = StartEditor(Nothing)
        Assert.True(form.pnlMsgBox.Visible)
        ' Unlike the main window, the missing-file panel only hides, and the form stays open with
        ' an empty list.
        Assert.Equal("File: """ & Folder & "\filters.xml"" not found!", form.lblMsgBoxMsg.Text)
        Assert.Empty(form.lbox_Filters.Items)
        form.btnMsgBoxMid.PerformClick()
        Assert.False(form.pnlMsgBox.Visible)
    End Sub

    <Fact>
    Public Sub UnsavedChangesWarnOnLeavingTheFileAndAskOnClosing()
        Dim form = StartEditor()
        SelectLine(form, 1)
        form.btnCopy.PerformClick()
        ' Leaving the file with unsaved changes warns. Closing asks, and the left button confirms.
        Raise(form.cmbXMLFiles, "OnGotFocus", EventArgs.Empty)
        Assert.Equal("Current filter not saved!", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxMid.PerformClick()
        form.Close()
        Assert.False(form.IsDisposed)
        Assert.Equal("Exit without saving?", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxLeft.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
