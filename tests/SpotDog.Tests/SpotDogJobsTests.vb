Imports System.IO

''' <summary>One test for each job of 001's main window.</summary>
Public Class SpotDogJobsTests
    Inherits TestSupport

    ''' <summary>
    ''' Settings stored before the start place the window and pick the filter, and closing stores
    ''' them back. Only names holding "SD" reach the SpotDog list, while the other list holds every
    ''' name, re-ordered from the file's SD_Movies, SD_Series, Music.
    ''' </summary>
    <Fact>
    Public Sub StartListsTheSpotDogFiltersAndSelectingOneShowsItsTitles()
        ' The settings object is shared by every test. The base constructor resets only
        ' LastSelectedFilter, so the location is set here before the start.
        Dim settings = Global.SpotDog.My.MySettings.Default
        settings.MainFormLocation = New Point(30, 40)
        settings.LastSelectedFilter = "SD_Movies"
        ' Passing Nothing deletes SpotDog.xml, so every title has to come from the filter's own
        ' clause.
        Dim form = StartSpotDog(spotDog:=Nothing)
        Assert.Equal({"SD_Movies", "SD_Series"}, form.cmbSpotDogFilters.Items.Cast(Of String))
        Assert.Equal({"Music", "SD_Movies", "SD_Series"}, form.cmbOtherFilters.Items.Cast(Of String))
        Assert.Equal(New Point(30, 40), form.Location)
        Assert.Equal("SD_Movies", form.cmbSpotDogFilters.Text)
        ' The start writes a fresh SpotDog.xml that already holds a Titles element for the
        ' restored filter.
        Assert.Contains("<Titles Name=""SD_Movies"">", ReadFile("SpotDog.xml"))
        ' Each parenthesised LIKE group of the clause becomes one row, and its terms are joined by
        ' "&". For example, (Title LIKE '%Heat%' AND Title LIKE '%Disable%') gives "Heat&Disable".
        ' With no SpotDog.xml, the title column repeats that text and the note stays empty.
        Assert.Equal({"Alien|Alien|", "Heat&Disable|Heat&Disable|"}, Rows(form))
        form.cmbSpotDogFilters.Text = "SD_Series"
        form.Location = New Point(50, 60)
        form.Close()
        Assert.Equal("SD_Series", settings.LastSelectedFilter)
        Assert.Equal(New Point(50, 60), settings.MainFormLocation)
    End Sub

    ''' <summary>
    ''' Without filters.xml, the warning appears in the form's own panel rather than in a modal box,
    ''' and its middle button disposes the whole window.
    ''' </summary>
    <Fact>
    Public Sub MissingFiltersXmlShowsTheWarningWhoseOkCloses()
        Dim form = StartSpotDog(filters:=Nothing)
        Assert.True(form.pnlMsgBox.Visible)
        Assert.Contains("filters.xml"" not found!", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxMid.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub NoSpotDogFilterShowsTheWarningMessageBox()
        Dim form As Global.SpotDog.Form1 = Nothing
        ' This warning is a modal window, so it is started inside Answering, whose timer closes
        ' the box; otherwise the test would block. The form is only known after the start, hence
        ' the assignment inside the lambda.
        Dim box = Answering(Sub() form = StartSpotDog(filters:="<Filters><Filter Name=""Music""><![CDATA[(Cat = 2)]]></Filter></Filters>"), Sub(f) f.Close())
        Assert.Equal("Warning", box.Text)
        ' "Music" has no "SD" in its name, so no filter qualifies.
        Assert.Empty(form.cmbSpotDogFilters.Items)
    End Sub

    <Fact>
    Public Sub SelectingAFilterShowsItsRowsCountNewSpotsAndIcon()
        ' Two changes are made to SD_Movies: an Image attribute naming movie.ico, and the
        ' "id>[SN:NEW] AND " term, which later checks the New spots box.
        Dim filters = FiltersXml.Replace("<Filter Name=""SD_Movies"">", "<Filter Name=""SD_Movies"" Image=""\movie.ico"">").Replace("(Cat = 0", "(id>[SN:NEW] AND Cat = 0")
        ' The icon file is placed in the temporary folder under the name that the Image attribute
        ' gives.
        WriteIcon(FilePath("movie.ico"))
        Dim form = StartSpotDog(filters)
        form.cmbSpotDogFilters.Text = "SD_Movies"
        ' With SpotDog.xml present, its Titles entries fill the title column, so "Heat" replaces
        ' "Heat&Disable" while the filter column keeps the clause's text.
        Assert.Equal({"Alien|Alien|Scary (Top)", "Heat|Heat&Disable|"}, Rows(form))
        ' Alien's note ends in "(Top)" and its row is bold. Heat's filter carries "&Disable" and
        ' its row is grey.
        Assert.True(form.DataGridView1.Rows(0).DefaultCellStyle.Font.Bold)
        Assert.Equal(Color.Silver, form.DataGridView1.Rows(1).DefaultCellStyle.ForeColor)
        Assert.Equal("Number of items: 2", form.lblNrOfItems.Text)
        Assert.True(form.chkNewSpots.Checked)
        Assert.NotNull(form.btnIcon.BackgroundImage)
        ' A title condition in another form, as the line editor may write it, stays in the filter.
        Dim other = StartSpotDog(FiltersXml.Replace("<![CDATA[Cat = 1]]>", "<![CDATA[(Cat = 1 AND Title LIKE '%Lost%')]]>"))
        other.cmbSpotDogFilters.Text = "SD_Series"
        ' The LIKE sits directly beside Cat = 1 and not inside a ((…) OR (…)) title group, so no
        ' row is made from it.
        Assert.Equal(0, other.DataGridView1.RowCount)
    End Sub

    ''' <summary>
    ''' Ghost is added with the priority box checked, so its note becomes " (Top)". Brazil's empty
    ''' note shows the box does not carry over to the next add. Enter in the filter box adds a row
    ''' as the button does, and the grid keeps title order, so both new rows land between Alien and
    ''' Heat.
    ''' </summary>
    <Fact>
    Public Sub AddTitleByButtonOrEnterLinkedToTheFilterText()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.txtTitle.Text = "Ghost"
        form.chkPrio.Checked = True
        form.btnAddTitle.PerformClick()
        Raise(form.lblEqual, "OnClick", EventArgs.Empty)
        form.txtTitle.Text = "Brazil"
        form.txtFilter.Text = "Brazil 1985"
        Raise(form.txtFilter, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"Alien|Alien|Scary (Top)", "Brazil|Brazil 1985|", "Ghost|Ghost| (Top)", "Heat|Heat&Disable|"}, Rows(form))
        Assert.True(form.DataGridView1.Rows(2).DefaultCellStyle.Font.Bold)
        ' A row without priority gets no font of its own, so it falls back to the grid's default.
        Assert.Null(form.DataGridView1.Rows(1).DefaultCellStyle.Font)
        Assert.True(form.btnSave.Enabled)
    End Sub

    <Fact>
    Public Sub EditTitleByButtonOrDoubleClick()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.btnEdit.PerformClick()
        Assert.Equal("Alien", form.txtTitle.Text)
        Assert.True(form.chkPrio.Checked)
        form.txtTitle.Text = "Aliens"
        form.btnEdit.PerformClick()
        form.DataGridView1.CurrentCell = form.DataGridView1(0, 1)
        ' The clicks count is 2, so the mouse event is a double-click.
        Raise(form.DataGridView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Assert.Equal("Done", form.btnEdit.Text)
        form.txtNote.Text = "seen"
        form.btnEdit.PerformClick()
        Assert.Equal({"Aliens|Aliens|Scary (Top)", "Heat|Heat&Disable|seen"}, Rows(form))
    End Sub

    ''' <summary>
    ''' The left message button confirms the delete, and the item count follows the grid.
    ''' </summary>
    <Fact>
    Public Sub DeleteTitleAfterConfirmation()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.btnDelTitle.PerformClick()
        Assert.Equal("Delete the selected title?", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxLeft.PerformClick()
        Assert.Equal({"Heat|Heat&Disable|"}, Rows(form))
        Assert.Equal("Number of items: 1", form.lblNrOfItems.Text)
        ' The only row that a find leaves visible can be deleted, and another filter picked after.
        form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        ' The find is case-insensitive: "heat" leaves only row 1 visible, so the current cell is
        ' moved there before deleting.
        form.btnFindTitles.PerformClick()
        form.txtFindTitles.Text = "heat"
        form.DataGridView1.CurrentCell = form.DataGridView1(0, 1)
        form.btnDelTitle.PerformClick()
        form.btnMsgBoxLeft.PerformClick()
        form.btnSave.PerformClick()
        form.cmbSpotDogFilters.Text = "SD_Series"
        ' SD_Series has neither a title group nor SpotDog entries, so after the save no rows from
        ' SD_Movies may show up under it.
        Assert.Empty(Rows(form))
    End Sub

    ''' <summary>
    ''' The button appends "&amp;Disable" to the current row's filter text or strips it. Row 0 is
    ''' current at the start.
    ''' </summary>
    <Fact>
    Public Sub DownloadedTogglesDisable()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.btnEnableDisable.PerformClick()
        Assert.Equal("Alien&Disable", form.DataGridView1(1, 0).Value)
        form.DataGridView1.CurrentCell = form.DataGridView1(0, 1)
        form.btnEnableDisable.PerformClick()
        Assert.Equal("Heat", form.DataGridView1(1, 1).Value)
    End Sub

    ''' <summary>
    ''' Save rebuilds the clause from the rows in title order: each "&amp;"-separated part becomes
    ''' one Title LIKE term, the terms within a row are ANDed, and the rows are ORed. For example,
    ''' Ghost gives (Title LIKE '%Ghost%'). Titles and Notes are stored with a "¦" before each
    ''' entry, so Heat's empty note leaves a trailing "¦". After the save, Save is disabled.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesTheTitleClauseAndTheTitlesAndNotes()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.txtTitle.Text = "Ghost"
        form.txtNote.Text = "new"
        form.btnAddTitle.PerformClick()
        form.btnSave.PerformClick()
        Assert.Contains("<![CDATA[(Cat = 0 AND ((Title LIKE '%Alien%') OR (Title LIKE '%Ghost%') OR (Title LIKE '%Heat%' AND Title LIKE '%Disable%')))]]>", ReadFile("filters.xml"))
        Assert.Contains("<Titles Name=""SD_Movies"">¦Alien¦Ghost¦Heat</Titles>", ReadFile("SpotDog.xml"))
        Assert.Contains("<Notes Name=""SD_Movies"">¦Scary (Top)¦new¦</Notes>", ReadFile("SpotDog.xml"))
        Assert.False(form.btnSave.Enabled)
    End Sub

    ''' <summary>
    ''' Setting Checked alone is not enough; the mouse-click event then adds or removes the
    ''' "id&gt;[SN:NEW] AND " term. The unparenthesised "Cat = 1" is saved inside parentheses.
    ''' </summary>
    <Fact>
    Public Sub NewSpotsBoxAddsAndRemovesTheTerm()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Series"
        form.chkNewSpots.Checked = True
        Raise(form.chkNewSpots, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        form.btnSave.PerformClick()
        Assert.Contains("<![CDATA[(id>[SN:NEW] AND Cat = 1)]]>", ReadFile("filters.xml"))
        form.chkNewSpots.Checked = False
        Raise(form.chkNewSpots, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        form.btnSave.PerformClick()
        Assert.Contains("<![CDATA[(Cat = 1)]]>", ReadFile("filters.xml"))
    End Sub

    <Fact>
    Public Sub IconPickedShowsAndIsSavedAndRightClickRemovesIt()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        ' A folder of its own outside FileLocation: Mono's file view makes thumbnails of the images beside it.
        Dim icons = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim picked = Path.Combine(icons, "movie.ico")
        WriteIcon(picked)
        Try
            form.OpenFileDialog1.FileName = picked
            ' A left press opens the file dialog preset to the picked file. Answering pumps
            ' messages for about 100 ms and then presses the dialog's own Open button.
            Answering(Sub() Raise(form.btnIcon, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)),
                      Sub(dialog)
                          For i = 1 To 5
                              Application.DoEvents()
                              Threading.Thread.Sleep(20)
                          Next
                          dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                      End Sub)
            Assert.NotNull(form.btnIcon.BackgroundImage)
            form.btnSave.PerformClick()
            ' The saved Image attribute holds the full picked path.
            Assert.Contains("<Filter Name=""SD_Movies"" Image=""" & picked & """>", ReadFile("filters.xml"))
            form.cmbSpotDogFilters.Text = "SD_Series"
            ' The icon belongs to each filter and is swapped as the selection changes.
            Assert.Null(form.btnIcon.BackgroundImage)
            form.cmbSpotDogFilters.Text = "SD_Movies"
            Assert.NotNull(form.btnIcon.BackgroundImage)
            ' A right press asks for confirmation, and after the save the Image attribute is gone.
            Raise(form.btnIcon, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Assert.Equal("Delete icon?", form.lblMsgBoxMsg.Text)
            form.btnMsgBoxLeft.PerformClick()
            form.btnSave.PerformClick()
            Assert.Null(form.btnIcon.BackgroundImage)
            Assert.Contains("<Filter Name=""SD_Movies"">", ReadFile("filters.xml"))
        Finally
            ' The finally block removes the icon folder even when an assertion fails.
            Directory.Delete(icons, True)
        End Try
    End Sub

    ''' <summary>
    ''' In copy mode, switching to another filter carries the shown rows across. SD_Series has no
    ''' rows, so no warning appears, and the saved clause keeps the target's "Cat = 1" and adds the
    ''' copied groups.
    ''' </summary>
    <Fact>
    Public Sub CopyModeSavesTheShownRowsIntoAnotherFilter()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.chkCopyMode.Checked = True
        form.cmbSpotDogFilters.Text = "SD_Series"
        Assert.False(form.pnlMsgBox.Visible)
        form.btnSave.PerformClick()
        Assert.Contains("<![CDATA[(Cat = 1 AND ((Title LIKE '%Alien%') OR (Title LIKE '%Heat%' AND Title LIKE '%Disable%')))]]>", ReadFile("filters.xml"))
        Assert.Contains("<Titles Name=""SD_Series"">¦Alien¦Heat</Titles>", ReadFile("SpotDog.xml"))
    End Sub

    <Fact>
    Public Sub RenameFilter()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        ' Picking "Music" proposes its name prefixed with "SD_". Applying renames that filter in
        ' the file and adds it to the SpotDog list.
        form.btnRenameFilter.PerformClick()
        form.cmbOtherFilters.Text = "Music"
        Assert.Equal("SD_Music", form.txtRenSpotnetFilter.Text)
        form.btnApplyRename.PerformClick()
        Assert.Contains("<Filter Name=""SD_Music"">", ReadFile("filters.xml"))
        Assert.Contains("SD_Music", form.cmbSpotDogFilters.Items.Cast(Of String))
        ' The shown filter stays the one that Save writes.
        form.btnEnableDisable.PerformClick()
        form.btnSave.PerformClick()
        ' The renamed filter keeps its own Cat = 2 clause, while the toggle of Alien is saved into
        ' SD_Movies.
        Assert.Contains("<Filter Name=""SD_Music""><![CDATA[(Cat = 2)]]></Filter>", ReadFile("filters.xml"))
        Assert.Contains("(Title LIKE '%Alien%' AND Title LIKE '%Disable%')", ReadFile("filters.xml"))
    End Sub

    <Fact>
    Public Sub FindHidesRowsNotMatching()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.btnFindTitles.PerformClick()
        ' The find matches notes as well: "scary" matches Alien's note "Scary (Top)", so Alien
        ' stays visible and Heat is hidden.
        form.txtFindTitles.Text = "scary"
        Assert.True(form.DataGridView1.Rows(0).Visible)
        Assert.False(form.DataGridView1.Rows(1).Visible)
    End Sub

    <Fact>
    Public Sub BackupAndRestore()
        Dim form = StartSpotDog()
        ' With no .bak file yet, the label reports none. Making a backup copies both files to .bak
        ' files.
        form.btnBackup.PerformClick()
        Assert.Equal("Last backup: none found", form.lblBackupResult.Text)
        form.btnMakeBackup.PerformClick()
        Assert.Equal(ReadFile("filters.xml"), ReadFile("filters.bak"))
        Assert.Equal(ReadFile("SpotDog.xml"), ReadFile("SpotDog.bak"))
        form.cmbSpotDogFilters.Text = "SD_Movies"
        form.btnDelTitle.PerformClick()
        form.btnMsgBoxLeft.PerformClick()
        form.btnSave.PerformClick()
        ' Everything was saved, so restoring asks nothing. It copies the backup back and reloads
        ' the grid, which is again showing SD_Movies with 2 rows.
        form.btnRestoreBackup.PerformClick()
        Assert.Equal("Backup loaded.", form.lblBackupResult.Text)
        Assert.Equal(ReadFile("filters.bak"), ReadFile("filters.xml"))
        Assert.Equal(2, form.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub EditXmlStartsTheEditorAndAsksToReload()
        Dim form = StartSpotDog()
        form.btnXML.PerformClick()
        ' Starting the editor immediately shows the reload question, which waits until the editor
        ' is done.
        Assert.Equal("Reload ""filters.xml""?", form.lblMsgBoxMsg.Text)
        Dim editor As Process = Nothing
        For i = 1 To 50
            ' The editor is searched for by its command line rather than its process name, for up
            ' to 50 × 100 ms.
            editor = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("SpotDogXMLEditor.exe"))
            If editor IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(editor)
        editor.Kill()
        ' The file is changed while the question is open, and the left button (yes) makes the
        ' SpotDog list show the new name.
        WriteFile("filters.xml", FiltersXml.Replace("SD_Series", "SD_Shows"))
        form.btnMsgBoxLeft.PerformClick()
        Assert.Contains("SD_Shows", form.cmbSpotDogFilters.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub EditXmlWarnsWhenTheEditorIsMissing()
        Dim editor = Path.Combine(Application.StartupPath, "SpotDogXMLEditor.exe")
        ' The finally block puts the executable back so that later tests can start it.
        File.Move(editor, editor & ".away")
        Try
            Dim form = StartSpotDog()
            form.btnXML.PerformClick()
            Assert.EndsWith("SpotDogXMLEditor.exe"" not found!", form.lblMsgBoxMsg.Text)
        Finally
            File.Move(editor & ".away", editor)
        End Try
    End Sub

    <Fact>
    Public Sub AboutPanelAndAlwaysOnTop()
        Dim form = StartSpotDog()
        form.btnAbout.PerformClick()
        Assert.Equal("  About.", form.lblMsgBox.Text)
        ' The middle button only hides the panel here.
        form.btnMsgBoxMid.PerformClick()
        Assert.False(form.pnlMsgBox.Visible)
        form.chkAllwaysOnTop.Checked = True
        Assert.True(form.TopMost)
    End Sub

    <Fact>
    Public Sub UnsavedChangesWarnOnLeavingTheFilterAndAskOnClosing()
        Dim form = StartSpotDog()
        form.cmbSpotDogFilters.Text = "SD_Movies"
        ' A first focus with nothing changed gives no warning. After the toggle, the same focus
        ' warns.
        Raise(form.cmbSpotDogFilters, "OnGotFocus", EventArgs.Empty)
        form.btnEnableDisable.PerformClick()
        Raise(form.cmbSpotDogFilters, "OnGotFocus", EventArgs.Empty)
        Assert.Equal("Current filter not saved!", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxMid.PerformClick()
        ' Closing with unsaved changes is cancelled and asks instead; the left button lets it
        ' close.
        form.Close()
        Assert.False(form.IsDisposed)
        Assert.Equal("Exit without saving?", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxLeft.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    ' Writes a blank icon file, the window's own.
    Private Shared Sub WriteIcon(file As String)
        ' The form is only created to borrow its icon and is disposed by the Using without being
        ' shown.
        Using stream = IO.File.Create(file), form As New Global.SpotDog.Form1
            form.Icon.Save(stream)
        End Using
    End Sub

    ' A process's command line, read from Linux's /proc.
    Private Shared Function CommandLine(process As Process) As String
        ' Reading /proc works only on Linux. A process that ends between listing and reading
        ' throws IOException and yields "", so the search skips it.
        Try
            Return File.ReadAllText("/proc/" & process.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function
End Class
