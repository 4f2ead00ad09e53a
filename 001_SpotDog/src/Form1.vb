' Edits the list of title patterns kept inside named search filters of an XML filter file,
' together with a side file of display titles and notes, all from one form. On load, filters.xml
' is read into xmlDoc and SpotDog.xml into xmlDoc_sd. Picking a filter splits its condition text
' into three parts and turns the title LIKE clauses of the middle part into grid rows, each paired
' with a stored title and note by position. Edits change only the grid until Save, which rebuilds
' the clauses and the ¦-separated title and note lists from the rows and writes both files. Every
' confirmation and warning goes through one in-form panel whose mode is kept in strMsgBoxAction
' and read again by its three button handlers.
Imports System.IO
Imports System.Xml

Public Class Form1

    ''' <summary>
    ''' Holds filters.xml; each child of its root element is a filter identified by its Name
    ''' attribute, and Save and rename write this document back in place.
    ''' </summary>
    Private xmlDoc As New XmlDocument
    ''' <summary>
    ''' Holds SpotDog.xml, whose root gets one Titles and one Notes element per filter name, created
    ''' the first time that filter is selected.
    ''' </summary>
    Private xmlDoc_sd As New XmlDocument
    Private xmlSpotDogFrag As XmlDocumentFragment
    ''' <summary>
    ''' These three point at the elements of the filter now selected; Save assigns InnerXml through
    ''' them, so ReadSpotnetFilter must have set them before any save.
    ''' </summary>
    Private xmlFilterNameElement As XmlElement
    Private xmlTitlesNameElement As XmlElement
    Private xmlNotesNameElement As XmlElement
    ''' <summary>
    ''' Folder of both XML files and their backups, and the base that relative icon paths are joined
    ''' to; the file names below start with a backslash so they can be appended directly.
    ''' </summary>
    Private FileLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Spotnet"
    ''' <summary>
    ''' Icon path of the selected filter: empty for none, otherwise absolute or relative to
    ''' FileLocation, as stored in the Image attribute.
    ''' </summary>
    Private IconLocation As String = ""
    Private blnFilterNameChanged As Boolean = False
    Private FileName As String = "\filters.xml"
    Private FileName_sd As String = "\SpotDog.xml"
    Private strSpotnetFilter As String
    ''' <summary>
    ''' Three parts of the selected filter text: (0) what comes before the title clauses, (1) the
    ''' title clauses themselves, (2) the closing part; joining them in order gives the text Save
    ''' writes back.
    ''' </summary>
    Private strSpotnetFilterArray() As String
    Private strSpotDogFilter As String
    ''' <summary>
    ''' Index 0 is empty, so grid rows map to indexes 1 and up; the title and note arrays share this
    ''' layout, one index per row.
    ''' </summary>
    Private strSpotDogFilterArray() As String
    Private strSpotDogTitles As String
    Private strSpotDogTitlesArray() As String
    Private strSpotDogNotes As String
    Private strSpotDogNotesArray() As String
    ''' <summary>
    ''' Mode of the message panel; ShowMsgBox picks its texts from it and the three panel buttons
    ''' pick their action from it, so it must stay unchanged while the panel is open.
    ''' </summary>
    Private strMsgBoxAction As String
    ''' <summary>
    ''' Lets the first focus of the filter combo at start-up pass without the unsaved warning.
    ''' </summary>
    Private blnFirstRun As Boolean = True
    ''' <summary>
    ''' Armed on each filter selection and cleared once the unsaved warning has been shown.
    ''' </summary>
    Private blnWarning As Boolean = False
    ''' <summary>
    ''' Set just before Me.Close so the closing handler stops cancelling.
    ''' </summary>
    Private blnFormClosing As Boolean = False
    ''' <summary>
    ''' Mouse position inside the panel title at the start of a drag.
    ''' </summary>
    Private intOrigX As Integer
    Private intOrigY As Integer

#Region "Form Handling"
    ' ***********************
    ' ***   Form Handling ***
    ' ***********************

    ' On Form Load
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters: the saved window state comes first, filters.xml must be loaded before the
        ' side file, and the combos are filled from xmlDoc.
        FormInit()                              ' Set form to previous state
        LoadFilterXML()                         ' Load filters into xmlDoc
        ' When filters.xml is missing the remaining steps would need a loaded document, so loading
        ' stops with the panel open; its OK button closes the form.
        If strMsgBoxAction = "FiltersXmlNotFound" Then Exit Sub ' Its panel closes SpotDog
        LoadDogSpotXML()                        ' Load dogspot filters into xmlDoc_sd
        SetCmbDogSpotFilters()                  ' Set Spotnet-filters in combo-boxes
    End Sub

    ' Set the form in the same state as the user left it
    Private Sub FormInit()
        ' Restores the bounds and the last filter name stored in FormClosing; SetCmbDogSpotFilters
        ' sets the name again once the combo has items.
        Me.Location = My.Settings.MainFormLocation
        Me.Size = My.Settings.MainFormSize
        Me.cmbSpotDogFilters.Text = My.Settings.LastSelectedFilter
        ' 34 is the collapsed height of the options box, the value grpOptions_Click tests for.
        Me.grpOptions.Height = 34
        ' Centres the message panel after taking 16 off the width and 38 off the height; e.g.
        ' width 500 and panel width 300 give Left = (484 - 300) / 2 = 92. Form1_Resize repeats
        ' this.
        Me.pnlMsgBox.Left = ((Me.Width - 16) - Me.pnlMsgBox.Width) / 2
        Me.pnlMsgBox.Top = ((Me.Height - 38) - Me.pnlMsgBox.Height) / 2
    End Sub

    ' Load Spotnet filters
    Private Sub LoadFilterXML()
        ' Only the existence check guards the load; the panel mode set in the else branch is
        ' tested by Form1_Load right after this call.
        If File.Exists(FileLocation & FileName) Then
            xmlDoc.Load(FileLocation & FileName)
        Else
            strMsgBoxAction = "FiltersXmlNotFound"                  ' Close SpotDog
            ShowMsgBox()
        End If
    End Sub

    ' Load Spotnet-filters in combo-boxes
    Private Sub SetCmbDogSpotFilters()
        ' Get all filters in Spotnet filters file.
        ' Add filters that begin with "SD_" or "SpotDog" to cmbSpotDogFilters
        ' Add all filters to cmbOtherFilters (that are not already in there)
        Dim oXnSingle As XmlNode
        ' Every child of the root is treated as a filter and is expected to carry a Name
        ' attribute. A name containing "SD_" anywhere, or exactly "SpotDog", goes into both
        ' combos; any other name goes only into the rename combo, so cmbOtherFilters ends up
        ' holding every filter.
        Dim oXnList As XmlNodeList = xmlDoc.DocumentElement.ChildNodes
        cmbSpotDogFilters.Items.Clear()
        cmbOtherFilters.Items.Clear()
        For Each oXnSingle In oXnList
            If oXnSingle.Attributes("Name").Value.Contains("SD_") Or oXnSingle.Attributes("Name").Value = "SpotDog" Then
                cmbSpotDogFilters.Items.Add(oXnSingle.Attributes("Name").Value)
                cmbOtherFilters.Items.Add(oXnSingle.Attributes("Name").Value)
            Else
                cmbOtherFilters.Items.Add(oXnSingle.Attributes("Name").Value)
            End If
        Next
        ' With at least one matching filter the last used name is restored; with none, only a
        ' dialog is shown and no filter gets selected.
        If cmbSpotDogFilters.Items.Count <> 0 Then
            cmbSpotDogFilters.Text = My.Settings.LastSelectedFilter
        Else
            MessageBox.Show("No SpotDog filters found in Spotnet." & Chr(10) & "Please first create a SpotDog filter in Spotnet," & Chr(10) & "or rename an existing one." & Chr(10) & "(All filters with ""SD_"" as prefix wil be accepted.)", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ' If saved = False and blnWarning = True then warn user
    Private Sub cmbSpotDogFilters_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSpotDogFilters.GotFocus
        ' Warns only when edits are unsaved, the warning is armed and this is not the first focus;
        ' the else branch clears blnFirstRun, so the first focus after start-up never warns.
        If Me.btnSave.Enabled And blnWarning = True And blnFirstRun = False Then
            blnWarning = False  ' Don't repeat warning everytime the combo gets back the focus
            strMsgBoxAction = "Leavefilter"
            ShowMsgBox()
        Else
            blnFirstRun = False
        End If
    End Sub

    ' If SpotDog-filter is selected
    Private Sub cmbSpotDogFilters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSpotDogFilters.SelectedIndexChanged
        ' Kept as a separate call so chkCopyMode_CheckedChanged can run the same reload.
        cmbSD_selectedIndexChanged()
    End Sub

    ' Set values and arrays from selected spotdog-filter
    Private Sub cmbSD_selectedIndexChanged()
        ' Set default button status
        btnIcon.Enabled = False
        ' All row buttons start disabled and are enabled below only if there are rows to act on;
        ' Add stays off until both text boxes hold text.
        btnAddTitle.Enabled = False
        btnEdit.Enabled = False
        btnDelTitle.Enabled = False
        btnEnableDisable.Enabled = False
        btnSave.Enabled = False
        Me.DataGridView1.ContextMenuStrip = Nothing

        ' Then check some conditions:
        blnWarning = True
        ' These three calls must run in this order: ReadSpotnetFilter sets the element fields and
        ' raw strings, the split needs strSpotnetFilter, and SetArrays needs part 1 plus the title
        ' and note strings.
        ReadSpotnetFilter()                                     ' Get filter in Spotnet format
        SplitSpotnetFilterToArray()                             ' Convert filters into array
        SetArrays()                                             ' Convert strings into arrays
        ' Check New spots from Spotnet-filter
        If Me.strSpotnetFilter.Contains("SN:NEW") Then chkNewSpots.Checked = True Else chkNewSpots.Checked = False
        GetIconLocation()                                       ' Get icon
        ' Outside copy mode the grid is rebuilt from the arrays just filled.
        If Me.chkCopyMode.Checked = False Then
            LoadTable()                                         ' Load table

            ' Set button status, when copy-mode false
            If DataGridView1.RowCount > 0 Then
                btnIcon.Enabled = True
                btnEdit.Enabled = True
                btnDelTitle.Enabled = True
                btnEnableDisable.Enabled = True
                DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
            End If
        Else
            ' Set button status, when copy-mode true
            If strSpotDogFilterArray.Count > 1 Then
                strMsgBoxAction = "cmbNotEmptyWarning"
                ShowMsgBox()
            End If
            btnSave.Enabled = True
        End If
    End Sub

    ' Check and get iconlocation
    Private Sub GetIconLocation()
        ' GetAttribute returns an empty string when there is no Image attribute, which SetIcon
        ' treats as no icon.
        IconLocation = xmlFilterNameElement.GetAttribute("Image")
        SetIcon()
    End Sub

    ' Set the icon from iconlocation
    Private Sub SetIcon()
        If Me.btnIcon.BackgroundImage IsNot Nothing Then Me.btnIcon.BackgroundImage.Dispose() ' Releases the file of a loaded image
        If IconLocation = "" Then               ' No iconlocation
            Me.btnIcon.BackgroundImage = Nothing
        Else
            ' A path without a drive part that is not an existing file is treated as relative to
            ' FileLocation. The stored value is expected to begin with "\".
            If Not (IconLocation.Contains(":\") Or System.IO.File.Exists(IconLocation)) Then IconLocation = FileLocation & IconLocation    ' Add the folder if iconlocation is relative
            ' A path that does not exist, relative or absolute, leaves the button without an image
            ' rather than failing.
            If System.IO.File.Exists(IconLocation) Then                                             ' Set icon if iconlocation exists
                ' .ico files go through Icon and are copied to a bitmap so the Icon can be
                ' disposed at once; other images stay tied to their file until the dispose at the
                ' top of the next call.
                If UCase(IconLocation).EndsWith(".ICO") Then                                        ' use Icon if file is ico
                    Dim ico As Icon = New Icon(IconLocation)
                    Me.btnIcon.BackgroundImage = ico.ToBitmap
                    ico.Dispose()
                Else                                                                                ' else use Image
                    Me.btnIcon.BackgroundImage = Image.FromFile(IconLocation)
                End If
            Else                                                                                    ' Else if location is invalid
                Me.btnIcon.BackgroundImage = Nothing
            End If
        End If
    End Sub

    ' Get the icon folder for saving icon
    Private Sub SetIconLocation()
        ' Changes only the filter element in memory; filters.xml gets the new Image attribute when
        ' Save writes the filter.
        If Me.IconLocation = "" Then
            xmlFilterNameElement.RemoveAttribute("Image")
        Else
            ' Paths below FileLocation are stored relative: FileLocation & "\icons\a.png" is
            ' stored as "\icons\a.png", which SetIcon joins back; other paths are stored as given.
            If Me.IconLocation.Contains(Me.FileLocation) Then Me.IconLocation = Me.IconLocation.Replace(Me.FileLocation, "")
            xmlFilterNameElement.SetAttribute("Image", Me.IconLocation)
        End If
        btnSave.Enabled = True
    End Sub

    ' Read Spotnet filter (existing) from XML file.
    Private Sub ReadSpotnetFilter()
        ' Elements are looked up by the combo text placed inside a quoted XPath literal; the
        ' Filter element has to exist, while Titles and Notes are created when missing.
        xmlFilterNameElement = xmlDoc.SelectSingleNode("//Filter[@Name='" & cmbSpotDogFilters.Text & "']")
        strSpotnetFilter = xmlFilterNameElement.InnerXml
        xmlTitlesNameElement = xmlDoc_sd.SelectSingleNode("//Titles[@Name='" & cmbSpotDogFilters.Text & "']")
        If Not xmlTitlesNameElement Is Nothing Then
            strSpotDogTitles = xmlTitlesNameElement.InnerXml
        Else                                             ' get or make title element
            ' A missing Titles element is built from markup with the name escaped, appended under
            ' the root, saved to SpotDog.xml at once and selected again so the field refers to the
            ' node now in the document; it starts empty, so every title of the filter starts
            ' empty.
            Dim strTitlesOuterXml As String = "<Titles Name=""" & System.Security.SecurityElement.Escape(cmbSpotDogFilters.Text) & """></Titles>"
            xmlSpotDogFrag = xmlDoc_sd.CreateDocumentFragment
            xmlSpotDogFrag.InnerXml = strTitlesOuterXml
            xmlDoc_sd.DocumentElement.AppendChild(xmlSpotDogFrag)
            xmlDoc_sd.Save(FileLocation & FileName_sd)
            xmlTitlesNameElement = xmlDoc_sd.SelectSingleNode("//Titles[@Name='" & cmbSpotDogFilters.Text & "']")
            strSpotDogTitles = xmlTitlesNameElement.InnerXml
        End If
        xmlNotesNameElement = xmlDoc_sd.SelectSingleNode("//Notes[@Name='" & cmbSpotDogFilters.Text & "']")
        If Not xmlNotesNameElement Is Nothing Then       ' get or make note element
            strSpotDogNotes = xmlNotesNameElement.InnerXml
        Else
            ' Same pattern for Notes, so a later Save always has both elements to write into.
            Dim strNotesOuterXml As String = "<Notes Name=""" & System.Security.SecurityElement.Escape(cmbSpotDogFilters.Text) & """></Notes>"
            xmlSpotDogFrag = xmlDoc_sd.CreateDocumentFragment
            xmlSpotDogFrag.InnerXml = strNotesOuterXml
            xmlDoc_sd.DocumentElement.AppendChild(xmlSpotDogFrag)
            xmlDoc_sd.Save(FileLocation & FileName_sd)
            xmlNotesNameElement = xmlDoc_sd.SelectSingleNode("//Notes[@Name='" & cmbSpotDogFilters.Text & "']")
            strSpotDogNotes = xmlNotesNameElement.InnerXml
        End If
    End Sub

    ' Load Dogspot filters
    Private Sub LoadDogSpotXML()
        ' On first run SpotDog.xml is created holding only an empty SpotDog root, so Load succeeds
        ' and DocumentElement exists for later AppendChild calls.
        If Not File.Exists(FileLocation & FileName_sd) Then
            Dim fs As FileStream = File.Create(FileLocation & FileName_sd)
            fs.Close()
            Dim s As String = "<SpotDog>" & Chr(10) & "</SpotDog>"
            Dim sw As New StreamWriter(FileLocation & FileName_sd)
            sw.Write(s)
            sw.Close()
        End If
        xmlDoc_sd.Load(FileLocation & FileName_sd)
    End Sub

    ' Convert filters into array
    Private Sub SplitSpotnetFilterToArray()
        ' Split string into array (SpotnetFilterArray() )
        ' (0) = begin string, (1) = filter string, (2) = end string
        ' SpotnetFilterArray(1) exists of several strings which are the filtered titles.
        ' These are split up and copied again into SpotnetFilterArray(1), so that every title-filter has a separate cell in the array.
        ' When adding or deleting titles then SpotnetFilterArray(1) gets created again from scratch.
        ' A title condition in any other form stays in part 0, like the rest of the filter.
        If strSpotnetFilter.Contains(" AND ((Title LIKE '%") Then
            ' Example: "<![CDATA[(Cat=1 AND ((Title LIKE '%abc%') OR (Title LIKE '%def%')))]]>"
            ' gets ¦ before " AND ((" and before the last ")", splitting into "<![CDATA[(Cat=1", "
            ' AND ((Title LIKE '%abc%') OR (Title LIKE '%def%'))" and ")]]>". The title block is
            ' thus taken to end right before the last closing bracket.
            strSpotnetFilter = strSpotnetFilter.Insert(strSpotnetFilter.IndexOf(" AND ((Title LIKE '%"), "¦")
            strSpotnetFilter = strSpotnetFilter.Insert(strSpotnetFilter.LastIndexOf(")"), "¦")
            strSpotnetFilterArray = strSpotnetFilter.Split("¦")
        Else
            ' Without title clauses, spaces beside brackets go first, and a condition with no
            ' bracket gets one pair inside the CDATA markers so a last ")" exists. Inserting ¦¦
            ' before it makes an empty part 1: "<![CDATA[Cat=1]]>" becomes
            ' "<![CDATA[(Cat=1¦¦)]]>", split into "<![CDATA[(Cat=1", "" and ")]]>"; a later Save
            ' fills that middle slot.
            strSpotnetFilter = StripSpaces(strSpotnetFilter)
            If Not strSpotnetFilter.Contains("(") Then
                strSpotnetFilter = strSpotnetFilter.Replace("<![CDATA[", "<![CDATA[(")
                strSpotnetFilter = strSpotnetFilter.Replace("]]>", ")]]>")
            End If
            strSpotnetFilter = strSpotnetFilter.Insert(strSpotnetFilter.LastIndexOf(")"), "¦¦")
            strSpotnetFilterArray = strSpotnetFilter.Split("¦")
        End If
    End Sub

    ' Strip spaces from filter if not needed
    Private Function StripSpaces(ByVal parStr As String) As String
        Dim intLoc As Integer = 0
        Dim strBegin As String
        Dim strEnd As String
        strBegin = "([<"
        strEnd = ")]> "

        ' A space is removed when the character before it is one of ( [ < or the one after it is
        ' one of ) ] > or another space. After a removal the search restarts at the same index,
        ' since the next character has moved into it. Example: "A   B" loses two spaces and
        ' becomes "A B"; "( x )" becomes "(x)".
        intLoc = parStr.IndexOf(" ")
        Do While intLoc >= 0
            If strBegin.Contains(parStr(intLoc - 1)) Or strEnd.Contains(parStr(intLoc + 1)) Then   'only remove the leading space of an OR-filter and spaces that are beside "(th." and the logic operators
                parStr = parStr.Remove(intLoc, 1)                                                   'keeps OR-filter together when a new title is added
                intLoc = parStr.IndexOf(" ", intLoc)
            Else
                intLoc = parStr.IndexOf(" ", intLoc + 1)
            End If
        Loop
        Return parStr
    End Function

    ' Copy the filter data from array to working array
    Private Sub SetArrays()
        ' Convert elements into separate array for SpotDog-filters, titles and notes
        ' (Replace all characters used by Spotnet, so that they are not shown inside SpotDog)
        strSpotDogFilter = strSpotnetFilterArray(1)
        ' Swaps the fixed clause text for separators: " AND ((Title LIKE '%abc%') OR (Title LIKE
        ' '%def%'))" becomes "¦abc¦def" and splits into "", "abc", "def". Two patterns joined by
        ' "%' AND Title LIKE '%" come back as one entry with &, the form CreateXMLStrings writes.
        ' The replacements need this exact spacing to match.
        If strSpotDogFilter <> "" Then
            strSpotDogFilter = strSpotDogFilter.Replace(" AND ((Title LIKE '%", "¦")
            strSpotDogFilter = strSpotDogFilter.Replace("%') OR (Title LIKE '%", "¦")
            strSpotDogFilter = strSpotDogFilter.Replace("%' AND Title LIKE '%", "&")
            strSpotDogFilter = strSpotDogFilter.Replace("%'))", "")
        End If
        strSpotDogFilterArray = strSpotDogFilter.Split("¦")

        ' InnerXml returns escaped markup, so entities are turned back into characters before
        ' splitting; CreateXMLStrings escapes them again on save. The stored string begins with ¦,
        ' so index 0 is empty, as in the filter array.
        strSpotDogTitles = strSpotDogTitles.Replace("&amp;", "&")
        strSpotDogTitles = strSpotDogTitles.Replace("&lt;", "<")
        strSpotDogTitles = strSpotDogTitles.Replace("&gt;", ">")
        strSpotDogTitles = strSpotDogTitles.Replace("&apos;", "'")
        strSpotDogTitles = strSpotDogTitles.Replace("&quot;", Chr(34))
        strSpotDogTitlesArray = strSpotDogTitles.Split("¦")
        ' Fitting the titles to the filter array's bound keeps LoadTable's indexes in range,
        ' padding or cutting as needed: "¦T1¦T2" (bound 2) against a filter bound of 3 gains a
        ' slot 3 holding Nothing, which Trim reads as empty, so that row shows its filter text as
        ' title.
        If UBound(strSpotDogTitlesArray) <> UBound(strSpotDogFilterArray) Then
            ReDim Preserve strSpotDogTitlesArray(UBound(strSpotDogFilterArray))              ' Resize array if difer from strSpotDogFilterArray (prevents possible error)
        End If

        strSpotDogNotes = strSpotDogNotes.Replace("&amp;", "&")
        strSpotDogNotes = strSpotDogNotes.Replace("&lt;", "<")
        strSpotDogNotes = strSpotDogNotes.Replace("&gt;", ">")
        strSpotDogNotes = strSpotDogNotes.Replace("&apos;", "'")
        strSpotDogNotes = strSpotDogNotes.Replace("&quot;", Chr(34))
        strSpotDogNotesArray = strSpotDogNotes.Split("¦")
        ' Notes get the same decoding and length fitting, so all three arrays share one index per
        ' row.
        If UBound(strSpotDogNotesArray) <> UBound(strSpotDogFilterArray) Then
            ReDim Preserve strSpotDogNotesArray(UBound(strSpotDogFilterArray))               ' Resize array if difer from strSpotDogFilterArray (prevents possible error)
        End If
        ' The arrays now match what is stored, so Save starts disabled; LoadTable may enable it
        ' again.
        btnSave.Enabled = False
    End Sub

    ' Add data to table
    Private Sub LoadTable()
        ' Delete old table and recreates the table
        ' ColCount(3) RowCount(itemCount-1)
        Dim IntRow As Integer
        ' The row count leaves out index 0, so array index i fills grid row i - 1; patterns "",
        ' "abc", "def" give two rows.
        DataGridView1.Rows.Clear()
        DataGridView1.ColumnCount = 3
        DataGridView1.RowCount = strSpotDogFilterArray.Count - 1
        DataGridView1.RowHeadersVisible = False
        DataGridView1.Columns(0).Name = "Titel"
        DataGridView1.Columns(1).Name = "Filter"
        DataGridView1.Columns(2).Name = "Notes"
        For IntRow = 1 To strSpotDogFilterArray.Count - 1
            ' An empty stored title means the row has no display title yet; the filter text is
            ' shown instead and Save is enabled so that title gets written.
            If Trim(strSpotDogTitlesArray(IntRow)) = "" Then                           'No title-array yet, only filter-array
                DataGridView1(0, IntRow - 1).Value = Trim(strSpotDogFilterArray(IntRow))
                btnSave.Enabled = True
            Else
                DataGridView1(0, IntRow - 1).Value = Trim(strSpotDogTitlesArray(IntRow))
            End If
            DataGridView1(1, IntRow - 1).Value = Trim(strSpotDogFilterArray(IntRow))
            ' The "&Disable" marker appended by btnEnableDisable_Click greys the row; this row
            ' style outlasts EnableForm, which resets only the grid-wide colour.
            If DataGridView1(1, IntRow - 1).Value.contains("&Disable") Then DataGridView1.Rows(IntRow - 1).DefaultCellStyle.ForeColor = Color.Silver
            DataGridView1(2, IntRow - 1).Value = Trim(strSpotDogNotesArray(IntRow))
            ' A " (Top)" suffix in the note marks a priority row, drawn bold.
            If DataGridView1(2, IntRow - 1).Value.ToString.Contains("(Top)") Then DataGridView1.Rows(IntRow - 1).DefaultCellStyle.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        Next
        lblNrOfItems.Text = "Number of items: " & DataGridView1.RowCount
        ' Sorting by filter and then by title leaves the rows ordered by title ascending; this
        ' shown order is also the order Save writes in.
        DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub
#End Region

#Region "Treeview Handling"
    ' ***************************
    ' ***   Treeview Handling ***
    ' ***************************

    ' User clicks AddTitle-button
    Private Sub btnAddTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTitle.Click
        AddTitle()
    End Sub

    ' Add new/edited title to temporary variables
    Private Sub AddTitle()
        ' Only a non-empty trimmed title and filter make a row; the filter keeps trailing spaces
        ' here and loses them in CreateXMLStrings.
        If Trim(txtFilter.Text) <> "" And Trim(txtTitle.Text) <> "" Then        'Filter must exist...
            DataGridView1.RowCount = DataGridView1.RowCount + 1
            DataGridView1(0, DataGridView1.RowCount - 1).Value = Trim(txtTitle.Text)
            DataGridView1(1, DataGridView1.RowCount - 1).Value = LTrim(txtFilter.Text)
            ' Priority is stored as " (Top)" appended to the note, the same suffix LoadTable and
            ' EditFilter test for.
            If chkPrio.Checked = False Then
                DataGridView1(2, DataGridView1.RowCount - 1).Value = Trim(txtNote.Text)
            Else : DataGridView1(2, DataGridView1.RowCount - 1).Value = Trim(txtNote.Text) & " (Top)"
                DataGridView1.Rows(DataGridView1.RowCount - 1).DefaultCellStyle.Font = New Font("Segoe UI", 10, FontStyle.Bold)
            End If
            ' The fields are cleared for the next entry and the grid is re-sorted so the new row
            ' moves to its title position.
            txtTitle.Text = ""
            txtFilter.Text = ""
            txtNote.Text = ""
            chkPrio.Checked = False
            lblNrOfItems.Text = "Number of items: " & DataGridView1.RowCount
            DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

            ' Set button-status
            btnIcon.Enabled = True
            ' A row now exists, so the row buttons and context menu become usable and the grid
            ' counts as unsaved.
            btnEdit.Enabled = True
            btnDelTitle.Enabled = True
            btnEnableDisable.Enabled = True
            btnSave.Enabled = True
            Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        End If
    End Sub

    ' Enable edit-mode or - when title is updated - disable edit-mode
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditFilter()
    End Sub

    ' Set or disable edit mode
    Private Sub EditFilter()
        ' The button caption doubles as the mode flag: "Edit" means idle, "Done" means a row is
        ' being edited, and the key handlers read the same caption. While editing, the combo and
        ' grid are locked so CurrentRow stays the row being edited.
        If btnEdit.Text = "Edit" Then               ' If button not ini update-mode, go for it
            btnEdit.Text = "Done"
            cmbSpotDogFilters.Enabled = False
            DataGridView1.Enabled = False
            chkPrio.Enabled = True
            btnAddTitle.Enabled = False
            btnDelTitle.Enabled = False
            btnEnableDisable.Enabled = False
            btnSave.Enabled = False
            txtTitle.Text = DataGridView1(0, DataGridView1.CurrentRow.Index).Value
            txtFilter.Text = DataGridView1(1, DataGridView1.CurrentRow.Index).Value
            ' The " (Top)" suffix is moved to the check box and stripped from the note text, so
            ' finishing the edit does not append it twice.
            If Not DataGridView1(2, DataGridView1.CurrentRow.Index).Value.ToString.Contains("(Top)") Then
                txtNote.Text = DataGridView1(2, DataGridView1.CurrentRow.Index).Value
            Else : chkPrio.Checked = True : txtNote.Text = Trim(DataGridView1(2, DataGridView1.CurrentRow.Index).Value.ToString.Replace("(Top)", ""))
            End If
        Else            'if in edit-mode, update title and set all buttons (except btnSave) to enable-mode
            ' Values are written back untrimmed; CreateXMLStrings trims them on save. The suffix
            ' returns when the box is ticked, and the font is set in both branches so a cleared
            ' priority loses its bold.
            DataGridView1(0, DataGridView1.CurrentRow.Index).Value = txtTitle.Text
            DataGridView1(1, DataGridView1.CurrentRow.Index).Value = txtFilter.Text
            If chkPrio.Checked = False Then
                DataGridView1(2, DataGridView1.CurrentRow.Index).Value = txtNote.Text
                DataGridView1.CurrentRow.DefaultCellStyle.Font = New Font("Segoe UI", 10, FontStyle.Regular)
            Else : DataGridView1(2, DataGridView1.CurrentRow.Index).Value = txtNote.Text & " (Top)"
                DataGridView1.CurrentRow.DefaultCellStyle.Font = New Font("Segoe UI", 10, FontStyle.Bold)
            End If
            txtTitle.Text = ""
            txtFilter.Text = ""
            txtNote.Text = ""
            chkPrio.Checked = False
            chkPrio.Enabled = False
            cmbSpotDogFilters.Enabled = True
            DataGridView1.Enabled = True
            ' Add stays off until the text boxes are filled again; their TextChanged handlers turn
            ' it back on.
            btnAddTitle.Enabled = False
            btnDelTitle.Enabled = True
            btnEnableDisable.Enabled = True
            btnSave.Enabled = True
            btnEdit.Text = "Edit"
            DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        End If
    End Sub

    ' Open delete-warning
    Private Sub btnDelTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelTitle.Click
        ' Deletion waits for the panel; its Yes button calls RemTitle.
        strMsgBoxAction = "DelTitle"
        ShowMsgBox()
    End Sub

    ' Remove title from temporary variables
    Private Sub RemTitle()
        Dim row As DataGridViewRow = DataGridView1.CurrentRow
        If row Is Nothing Then Exit Sub
        ' When no other row is visible there is none to become current, so the current cell goes first.
        If DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Visible) = 1 Then DataGridView1.CurrentCell = Nothing
        DataGridView1.Rows.Remove(row)
        lblNrOfItems.Text = "Number of items: " & DataGridView1.RowCount
        ' With the last row gone the row actions are turned off, while Save stays on so the now
        ' empty list can still be written.
        If DataGridView1.RowCount < 1 Then
            btnIcon.Enabled = False
            btnEdit.Enabled = False
            btnDelTitle.Enabled = False
            btnEnableDisable.Enabled = False
            Me.DataGridView1.ContextMenuStrip = Nothing
        End If
        btnSave.Enabled = True
    End Sub

    ' Save filter to file
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Rebuilds part 1 and the title and note strings from the grid first, then writes the
        ' three parts into the filter element and both files. Parts 0 and 2 come from the last
        ' split, including any new-spots change.
        CreateXMLStrings()
        xmlFilterNameElement.InnerXml = strSpotnetFilterArray(0) & strSpotnetFilterArray(1) & strSpotnetFilterArray(2)
        xmlDoc.Save(FileLocation & FileName)
        ' Assigning InnerXml parses the text as markup, which is why CreateXMLStrings escapes
        ' titles and notes beforehand.
        xmlTitlesNameElement.InnerXml = strSpotDogTitles
        xmlNotesNameElement.InnerXml = strSpotDogNotes
        xmlDoc_sd.Save(FileLocation & FileName_sd)
        btnSave.Enabled = False
    End Sub

    ' Create strings for XML
    Private Sub CreateXMLStrings()
        strSpotnetFilter = ""
        strSpotDogTitles = ""
        strSpotDogNotes = ""
        Dim i As Integer
        ' Built from the rows in their shown order: rows "abc" and "def" give part 1 " AND ((Title
        ' LIKE '%abc%') OR (Title LIKE '%def%'))", titles "¦T1¦T2" and notes "¦N1¦N2"; the leading
        ' ¦ keeps index 0 empty, as SetArrays expects.
        If DataGridView1.RowCount > 0 Then
            strSpotnetFilterArray(1) = " AND ((Title LIKE '%"
            ' The loop stops one short so the last row is closed with "%'))" instead of another
            ' OR; after Next, i equals RowCount - 1. With one row the body never runs, i stays 0
            ' and the closing step adds that row alone.
            For i = 0 To DataGridView1.RowCount - 2
                strSpotDogTitles = strSpotDogTitles & "¦" & Trim(DataGridView1(0, i).Value)
                strSpotnetFilterArray(1) = strSpotnetFilterArray(1) & Trim(DataGridView1(1, i).Value) & "%') OR (Title LIKE '%"
                strSpotDogNotes = strSpotDogNotes & "¦" & Trim(DataGridView1(2, i).Value)
            Next
            strSpotDogTitles = strSpotDogTitles & "¦" & Trim(DataGridView1(0, i).Value)
            strSpotnetFilterArray(1) = strSpotnetFilterArray(1) & Trim(DataGridView1(1, i).Value) & "%'))"
            strSpotDogNotes = strSpotDogNotes & "¦" & Trim(DataGridView1(2, i).Value)
            ' Each & in a pattern becomes a second LIKE test joined by AND: "abc&xyz" turns into
            ' "'%abc%' AND Title LIKE '%xyz%'", so a row marked "abc&Disable" also needs "Disable"
            ' in the title. This touches part 1 only; titles and notes are escaped separately
            ' below.
            strSpotnetFilterArray(1) = strSpotnetFilterArray(1).Replace("&", "%' AND Title LIKE '%")    ' Replace characters (must be done before replacing common characters)
            ' & is escaped first; escaping it later would also hit the & of the entities produced
            ' by the other replacements.
            strSpotDogTitles = strSpotDogTitles.Replace("&", "&amp;")                                         ' Replace common
            strSpotDogTitles = strSpotDogTitles.Replace("<", "&lt;")                                          ' characters
            strSpotDogTitles = strSpotDogTitles.Replace(">", "&gt;")                                          ' for XML.
            strSpotDogTitles = strSpotDogTitles.Replace("'", "&apos;")
            strSpotDogTitles = strSpotDogTitles.Replace(Chr(34), "&quot;")
            strSpotDogNotes = strSpotDogNotes.Replace("&", "&amp;")
            strSpotDogNotes = strSpotDogNotes.Replace("<", "&lt;")
            strSpotDogNotes = strSpotDogNotes.Replace(">", "&gt;")
            strSpotDogNotes = strSpotDogNotes.Replace("'", "&apos;")
            strSpotDogNotes = strSpotDogNotes.Replace(Chr(34), "&quot;")
        Else
            ' With no rows part 1 is empty, so the saved filter is part 0 followed by part 2.
            strSpotnetFilterArray(1) = ""
        End If
    End Sub
#End Region

    ' *******************
    ' ***   Textboxes ***
    ' *******************

#Region "Textbox (key handling) "
    ' Form closing: if not saved, warn user
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With unsaved edits the first close is cancelled and the panel asks; its Yes sets
        ' blnFormClosing and closes again, and this time Cancel is left False.
        If btnSave.Enabled Then
            If blnFormClosing = False Then e.Cancel = True
            strMsgBoxAction = "FormClosing"
            ShowMsgBox()
        End If

        ' Save settings
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.MainFormLocation = Me.Location
            My.Settings.MainFormSize = Me.Size
        End If
        My.Settings.LastSelectedFilter = Me.cmbSpotDogFilters.Text
    End Sub

    ' If filter, notes or title-box has focus, activate keyPress event
    Private Sub txtTitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTitle.KeyPress
        ' Return in any of the three boxes acts as the button in use: it finishes an edit when the
        ' caption is "Done" and adds a row otherwise. Both title and filter must hold text.
        If txtTitle.Text <> "" And txtFilter.Text <> "" Then
            If e.KeyChar = Chr(Keys.Return) Then
                If btnEdit.Text <> "Edit" Then
                    EditFilter()
                Else
                    AddTitle()
                End If
            End If
        End If
    End Sub

    Private Sub txtFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress
        ' The characters < > ' and the double quote are replaced by Chr(0) before the box takes
        ' them; they would break the quoted LIKE patterns or the markup around them.
        If e.KeyChar = Chr(60) Or e.KeyChar = Chr(62) Or e.KeyChar = Chr(39) Or e.KeyChar = Chr(34) Then e.KeyChar = Chr(0)  'Disable <,>,"," keys
        If txtTitle.Text <> "" And txtFilter.Text <> "" Then
            If e.KeyChar = Chr(Keys.Return) Then
                If btnEdit.Text <> "Edit" Then
                    EditFilter()
                Else
                    AddTitle()
                End If
            End If
        End If
    End Sub

    Private Sub txtNote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNote.KeyPress
        If txtTitle.Text <> "" And txtFilter.Text <> "" Then
            If e.KeyChar = Chr(Keys.Return) Then
                If btnEdit.Text <> "Edit" Then
                    EditFilter()
                Else
                    AddTitle()
                End If
            End If
        End If
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        ' While the sign shows ≈, the filter follows the title minus those four characters. Add
        ' and the priority box turn on only outside edit mode with both fields filled.
        If lblEqual.Text = "≈" Then txtFilter.Text = txtTitle.Text.Replace("<", "").Replace(">", "").Replace("'", "").Replace("""", "")
        If txtTitle.Text <> "" And txtFilter.Text <> "" And btnEdit.Text = "Edit" Then
            btnAddTitle.Enabled = True
            chkPrio.Enabled = True
        Else : btnAddTitle.Enabled = False
        End If
    End Sub

    Private Sub txtFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        ' In the same mode, text typed or pasted into the filter is cleaned of the same
        ' characters.
        If lblEqual.Text = "≈" Then txtFilter.Text = txtFilter.Text.Replace("<", "").Replace(">", "").Replace("'", "").Replace("""", "")
        If txtTitle.Text <> "" And txtFilter.Text <> "" And btnEdit.Text = "Edit" Then
            btnAddTitle.Enabled = True
            chkPrio.Enabled = True
        Else : btnAddTitle.Enabled = False
        End If
    End Sub

    Private Sub txtNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNote.TextChanged
        ' Typing a note only re-checks Add; the priority box is left as it is.
        If txtTitle.Text <> "" And txtFilter.Text <> "" And btnEdit.Text = "Edit" Then
            btnAddTitle.Enabled = True
        Else : btnAddTitle.Enabled = False
        End If
    End Sub
#End Region

    ' ************************
    ' ***   Event Handling ***
    ' ************************

#Region "Event Handling"
    ' User has clicked copyMode-checkbox
    Private Sub chkCopyMode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCopyMode.CheckedChanged
        ' Leaving copy mode with unsaved rows reloads only the grid from the arrays of the
        ' selected filter; without unsaved rows the whole selection is read again. Entering copy
        ' mode changes nothing until another filter is picked.
        If Me.chkCopyMode.Checked = False Then
            If btnSave.Enabled = True Then
                LoadTable()
            Else : cmbSD_selectedIndexChanged()
            End If
        End If
    End Sub

    ' If user has double clicked row, go to edit mode
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        ' Double click enters edit mode only when there is a row to edit.
        If DataGridView1.RowCount > 0 Then
            EditFilter()
        End If
    End Sub

    ' User has selected new-spots checkbox
    Private Sub chkNewSpots_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNewSpots.MouseClick
        ' Unchecked removes the exact text "id>[SN:NEW] AND " from part 0; checked inserts it
        ' right after "<![CDATA[(", so "<![CDATA[(Cat=1" becomes "<![CDATA[(id>[SN:NEW] AND
        ' Cat=1". Insertion needs part 0 to open with that bracket.
        Select Case chkNewSpots.Checked
            Case False
                strSpotnetFilterArray(0) = strSpotnetFilterArray(0).Replace("id>[SN:NEW] AND ", "")
            Case True
                strSpotnetFilterArray(0) = strSpotnetFilterArray(0).Replace("<![CDATA[(", "<![CDATA[(id>[SN:NEW] AND ")
        End Select
        btnSave.Enabled = True
    End Sub

    ' User has clicked  the equal sign
    Private Sub lblEqual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEqual.Click, GroupBox2.Click
        ' ≠ turns the title-to-filter mirroring off; switching back to ≈ copies the title into the
        ' filter at once.
        If lblEqual.Text = "≈" Then
            lblEqual.Text = "≠"
        Else : lblEqual.Text = "≈"
            txtFilter.Text = txtTitle.Text.Replace("<", "").Replace(">", "").Replace("'", "").Replace("""", "")
        End If
    End Sub

    ' If user has selected a file
    Private Sub btnIcon_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnIcon.MouseDown
        ' Left click picks a new icon file and shows it; any other button offers to remove an
        ' existing icon. Either change reaches filters.xml only on Save.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.IconLocation = OpenFileDialog1.FileName
                SetIconLocation()
                SetIcon()
            End If
        ElseIf Me.IconLocation <> "" Then
            strMsgBoxAction = "RemoveIcon"
            ShowMsgBox()
        End If
    End Sub

    ' Show rename-filters-groupbox
    Private Sub btnRenameFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameFilter.Click
        ' Heights used for the options box: 40 while a sub-box is shown, 34 collapsed, 342
        ' expanded; grpOptions_Click tests for 34.
        grpRenameFilter.Visible = True
        grpRenameFilter.BringToFront()
        grpOptions.Height = 40
        lblOptions.Text = "Close"
    End Sub

    ' Show find-titles-groupbox
    Private Sub btnFindTitles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindTitles.Click
        grpFindTitles.Visible = True
        grpFindTitles.BringToFront()
        grpOptions.Height = 40
        lblOptions.Text = "Close"
    End Sub

    ' Close rename-filter-groupbox
    Private Sub btnCloseRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseRename.Click
        grpRenameFilter.Visible = False
        grpOptions.Height = 34
        lblOptions.Text = "More..."
    End Sub

    ' Big groupbox, loose focus
    Private Sub grpOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpOptions.Click, lblOptions.Click
        ' Toggles between collapsed and expanded; collapsing also hides every sub-box and shows
        ' all rows again if search text is present.
        If grpOptions.Height = 34 Then
            grpOptions.Height = 342
        Else : grpOptions.Height = 34
            lblOptions.Text = "More..."
            grpRenameFilter.Visible = False
            If txtFindTitles.Text <> "" Then ResetFindTitles()
            grpFindTitles.Visible = False
            grpBackup.Visible = False
        End If
    End Sub

    ' Apply rename-filter
    Private Sub btnApplyRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyRename.Click
        ' After the rename the rename combo is set to the new name and the name box is cleared.
        ApplyRename(txtRenSpotnetFilter.Text)                    'if name changes..
        cmbOtherFilters.Text = txtRenSpotnetFilter.Text          'and update rename-filter-text-box
        txtRenSpotnetFilter.Text = ""
    End Sub

    ' Rename Spotnet filter
    Private Sub ApplyRename(ByVal tmpNewName As String)
        ' Only set new name and save; processing spotnet-filter is not needed
        If cmbOtherFilters.Items.Contains(tmpNewName) And Not blnFilterNameChanged Then   'Filter already exists
            ' A name already in the rename combo, which lists every filter, is refused.
            strMsgBoxAction = "RenSpotnetFilter"
            ShowMsgBox()
        Else                                                                                'Filtername can be changed
            ' Elements of their own: the fields keep pointing at the shown filter, which Save writes.
            Dim xmlRenFilterElement As XmlElement = xmlDoc.SelectSingleNode("//Filter[@Name='" & cmbOtherFilters.Text & "']")    'Update Spotnet filter xml-file
            ' The Filter element with the old name must exist; Titles and Notes are renamed only
            ' when present, and SpotDog.xml is written only if one of them was found, so titles
            ' and notes stay paired with the filter. Both combos are refilled, so adding or
            ' dropping "SD_" moves the filter between them.
            xmlRenFilterElement.SetAttribute("Name", tmpNewName)
            Dim xmlRenTitlesElement As XmlElement = xmlDoc_sd.SelectSingleNode("//Titles[@Name='" & cmbOtherFilters.Text & "']")  'Update title-filter xml-file ("SpotDog.xml")
            If Not xmlRenTitlesElement Is Nothing Then xmlRenTitlesElement.SetAttribute("Name", tmpNewName)
            Dim xmlRenNotesElement As XmlElement = xmlDoc_sd.SelectSingleNode("//Notes[@Name='" & cmbOtherFilters.Text & "']")    'Update note-filter xml-file ("SpotDog.xml")
            If Not xmlRenNotesElement Is Nothing Then xmlRenNotesElement.SetAttribute("Name", tmpNewName)
            xmlDoc.Save(FileLocation & FileName)                                                                 'Save Spotnet-filters
            If Not xmlRenTitlesElement Is Nothing Or Not xmlRenNotesElement Is Nothing Then xmlDoc_sd.Save(FileLocation & FileName_sd)   'Save title-filters ("SpotDog.xml")
            blnFilterNameChanged = False
            SetCmbDogSpotFilters()
        End If
    End Sub

    ' If other filter selected, set new-name-txtbox to the name
    Private Sub cmbOtherFilters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOtherFilters.SelectedIndexChanged
        ' Proposes the "SD_" form so the renamed filter appears in the main combo: "Movies" is
        ' offered as "SD_Movies", while a name already containing "SD_" is offered unchanged.
        If cmbOtherFilters.Text.Contains("SD_") Then
            txtRenSpotnetFilter.Text = cmbOtherFilters.Text
        Else : txtRenSpotnetFilter.Text = "SD_" & cmbOtherFilters.Text
        End If
    End Sub

    ' If find-titles or rename-filters have focus and user press key, set some key-exceptions
    Private Sub txtRenSpotnetFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRenSpotnetFilter.KeyPress, txtFindTitles.KeyPress
        ' The same four characters are kept out of new names and search text; a name ends up
        ' inside a quoted XPath literal.
        If e.KeyChar = Chr(60) Or e.KeyChar = Chr(62) Or e.KeyChar = Chr(39) Or e.KeyChar = Chr(34) Then e.KeyChar = Chr(0)  'Disable <,>,"," keys
    End Sub

    ' Save current values before moving the form
    Private Sub lblMsgBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblMsgBox.MouseDown
        ' Position of the press inside the label, which moves together with the panel.
        intOrigX = e.X
        intOrigY = e.Y
    End Sub

    ' Move the form (mouse button pressed down)
    Private Sub lblMsgBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblMsgBox.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then                          'don't move if not left button
            ' Because the label moves with the panel, e.X - intOrigX is the pointer travel since
            ' the last move: pressed at X 10, an event at X 15 moves the panel 5 right, and the
            ' pointer is back at X 10 in label terms.
            Me.pnlMsgBox.Top = (pnlMsgBox.Top + (e.Y - intOrigY))
            Me.pnlMsgBox.Left = (pnlMsgBox.Left + (e.X - intOrigX))
            Me.pnlMsgBox.Refresh()
        End If
    End Sub

    ' Keep form always visible
    Private Sub lblMsgBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblMsgBox.MouseUp
        ' After the drag the panel is pushed back inside the form, using the same 16 and 38
        ' margins as the centring code.
        If Me.pnlMsgBox.Top < 0 Then Me.pnlMsgBox.Top = 0
        If Me.pnlMsgBox.Top > Me.Height - Me.pnlMsgBox.Height - 38 Then Me.pnlMsgBox.Top = Me.Height - Me.pnlMsgBox.Height - 38 'Set upperleft corner
        If Me.pnlMsgBox.Left < 0 Then Me.pnlMsgBox.Left = 0
        If Me.pnlMsgBox.Left > Me.Width - Me.pnlMsgBox.Width - 16 Then Me.pnlMsgBox.Left = Me.Width - Me.pnlMsgBox.Width - 16          'Set upperleft corner
    End Sub

    ' Show different message box
    Private Sub ShowMsgBox()
        ' One panel serves every prompt: the rest of the form is disabled, strMsgBoxAction sets
        ' the title, text and which buttons show, and one of the three click handlers hides it
        ' again.
        DissableForm()
        grpRenameFilter.Enabled = False
        grpOptions.Enabled = False
        Select Case strMsgBoxAction
            ' Yes/No prompts use the left and right buttons and notices use only the middle one;
            ' the click handlers rely on this pairing.
            Case "FormClosing"                        ' Show formclosing warning
                lblMsgBox.Text = "  Confirmation."
                lblMsgBoxMsg.Text = "Exit without saving?"
                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"
                btnMsgBoxMid.Visible = False
                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"
            Case "DelTitle"                           ' Delete title
                lblMsgBox.Text = "  Confirmation."
                lblMsgBoxMsg.Text = "Delete the selected title?"
                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"
                btnMsgBoxMid.Visible = False
                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"
            Case "cmbNotEmptyWarning"                 ' Copy-mode is selected and spotdog-filter is not empty
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = """" & cmbSpotDogFilters.Text & """" & " is not empty!"
                btnMsgBoxLeft.Visible = False
                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"
                btnMsgBoxRight.Visible = False
            Case "FiltersXmlNotFound"                 ' Filter xml not found (critical)
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "File: """ & FileLocation & "\filters.xml"" not found!" & vbLf & "SpotDog will close..."
                btnMsgBoxLeft.Visible = False
                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"
                btnMsgBoxRight.Visible = False
            Case "RenSpotnetFilter"                   ' Filtername cannot be used (already excist)
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "Filter already exists!"
                btnMsgBoxLeft.Visible = False
                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"
                btnMsgBoxRight.Visible = False
            Case "Leavefilter"                        ' Spotdog-filter is not yet saved (leave with unsaved changes)
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "Current filter not saved!"
                btnMsgBoxLeft.Visible = False
                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"
                btnMsgBoxRight.Visible = False
            Case "About"                              ' Show creditation
                lblMsgBox.Text = "  About."
                lblMsgBoxMsg.Text = "SpotDog v0.9.7 (3-4-2011)" & Chr(10) & "By: TorveLio..."
                btnMsgBoxLeft.Visible = False
                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"
                btnMsgBoxRight.Visible = False
            Case "RemoveIcon"                         ' Remove icon
                lblMsgBox.Text = "  Confirmation."
                lblMsgBoxMsg.Text = "Delete icon?"
                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"
                btnMsgBoxMid.Visible = False
                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"
            Case "ReloadFiltersXML"                  ' Reload filters
                lblMsgBox.Text = "  Confirmation."
                lblMsgBoxMsg.Text = "Reload ""filters.xml""?"
                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"
                btnMsgBoxMid.Visible = False
                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"
            Case "SpotDogXMLEditorNotFound"         ' Editor not found
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "File: """ & Application.StartupPath & "\SpotDogXMLEditor.exe"" not found!"
                btnMsgBoxLeft.Visible = False
                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"
                btnMsgBoxRight.Visible = False
            Case "RestoreBackup"                     ' Choose backup
                lblMsgBox.Text = "  Confirmation."
                lblMsgBoxMsg.Text = "Are you sure to restore last backup?"
                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"
                btnMsgBoxMid.Visible = False
                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"
        End Select
        ' A mode not listed keeps the previous texts; the panel is shown either way.
        pnlMsgBox.Visible = True
        pnlMsgBox.BringToFront()
    End Sub

    ' Messagebox Left-Button-Functions
    Private Sub btnMsgBoxLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsgBoxLeft.Click
        ' Left is Yes and carries out the action the panel asked about; modes without a Yes button
        ' only close the panel.
        Select Case strMsgBoxAction
            Case "FormClosing"                                                 ' Close form
                ' blnFormClosing must be set before Close, or FormClosing would cancel again.
                blnFormClosing = True
                Me.Close()
            Case "DelTitle"                                                    ' Delete title
                RemTitle()
            Case "cmbNotEmptyWarning", "FiltersXmlNotFound", "RenSpotnetFilter", "Leavefilter"    ' No yes button
            Case "RemoveIcon"                                                  ' Remove icon
                Me.IconLocation = ""
                SetIconLocation()
                SetIcon()
            Case "ReloadFiltersXML"                                            ' Reload filters
                ' Rereads both files and refills the combos, replacing the documents held in
                ' memory.
                LoadFilterXML()
                LoadDogSpotXML()
                SetCmbDogSpotFilters()
            Case "SpotDogXMLEditorNotFound"                                     ' Editor not found
            Case "RestoreBackup"                                                ' Restore backup
                RestoreBackup()
        End Select
        ' Every branch ends by hiding the panel and re-enabling the form.
        pnlMsgBox.Visible = False
        EnableForm()
    End Sub

    ' Messagebox Mid-Button-Functions
    Private Sub btnMsgBoxMid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsgBoxMid.Click
        ' Middle is OK: for a missing filters.xml it closes the form; for the unsaved warning it
        ' returns focus to the filter combo, where blnWarning is already off so the warning does
        ' not come back.
        Select Case strMsgBoxAction
            Case "FormClosing"                                                 ' No exit
            Case "DelTitle"                                                    ' No Delete title
                pnlMsgBox.Visible = False
            Case "cmbNotEmptyWarning"                                          ' No yes button
            Case "FiltersXmlNotFound"                                          ' Close form
                blnFormClosing = True
                Me.Close()
            Case "RenSpotnetFilter"                                            ' No yes button
            Case "Leavefilter"                                                 ' Loose change
                cmbSpotDogFilters.Focus()
            Case "RemoveIcon"                                                  ' No yes button
            Case "ReloadFiltersXML"                                            ' No reload filters
            Case "SpotDogXMLEditorNotFound"                                     ' Editor not found
            Case "RestoreBackup"                                                ' Restore backup
        End Select
        pnlMsgBox.Visible = False
        EnableForm()
    End Sub

    ' Messagebox Right-Button-Functions
    Private Sub btnMsgBoxRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsgBoxRight.Click
        ' Right is No: every mode only closes the panel.
        Select Case strMsgBoxAction
            Case "FormClosing"                                                 ' No exit
            Case "DelTitle"                                                    ' No Delete title
            Case "cmbNotEmptyWarning", "FiltersXmlNotFound", "RenSpotnetFilter", "Leavefilter", "RemoveIcon", "ReloadFiltersXML", "SpotDogXMLEditorNotFound", "RestoreBackup"
        End Select
        pnlMsgBox.Visible = False
        EnableForm()
    End Sub

    ' Dissable form when a message-box is shown
    Private Sub DissableForm()
        ' Greys the grid while the panel is up; header visual styles are turned off so the custom
        ' header colour takes effect.
        pnlTop.Enabled = False
        grpOptions.Enabled = False
        grpRenameFilter.Enabled = False
        DataGridView1.Enabled = False
        pnlBottom.Enabled = False
        DataGridView1.EnableHeadersVisualStyles = False
        DataGridView1.DefaultCellStyle.ForeColor = Color.Silver
        DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.Silver
    End Sub

    ' Enable form controls after message-box is closed again.
    Private Sub EnableForm()
        ' Back to black for the grid as a whole; rows with their own colour, such as disabled
        ' titles, keep it.
        pnlTop.Enabled = True
        grpOptions.Enabled = True
        grpRenameFilter.Enabled = True
        DataGridView1.Enabled = True
        pnlBottom.Enabled = True
        DataGridView1.EnableHeadersVisualStyles = True
        DataGridView1.DefaultCellStyle.ForeColor = Color.Black
        DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
    End Sub

    ' When form is resized, reposition message-box
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the panel centred as the form size changes, same formula as FormInit.
        Me.pnlMsgBox.Left = ((Me.Width - 16) - Me.pnlMsgBox.Width) / 2
        Me.pnlMsgBox.Top = ((Me.Height - 38) - Me.pnlMsgBox.Height) / 2
    End Sub

    ' Toggle single title to enabled or disabled
    Private Sub btnEnableDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableDisable.Click
        ' The toggle works on the filter cell text: "abc" becomes "abc&Disable" and back. The
        ' colour only shows the state; Save turns the marker into an extra AND LIKE test.
        If Not DataGridView1(1, DataGridView1.CurrentRow.Index).Value.contains("&Disable") Then
            DataGridView1(1, DataGridView1.CurrentRow.Index).Value = DataGridView1(1, DataGridView1.CurrentRow.Index).Value & "&Disable"
            DataGridView1.CurrentRow.DefaultCellStyle.ForeColor = Color.Silver
        Else : DataGridView1(1, DataGridView1.CurrentRow.Index).Value = DataGridView1(1, DataGridView1.CurrentRow.Index).Value.ToString.Replace("&Disable", "")
            DataGridView1.CurrentRow.DefaultCellStyle.ForeColor = Color.Black
        End If
        btnSave.Enabled = True
    End Sub

    ' Start process
    Private Sub StartProcess(ByVal parPath As String, ByVal parFileName As String, ByVal parArguments As String)
        ' A URL given as FileName is handed to the shell and opens in its default handler; Close
        ' releases this Process object and leaves the started program running.
        Dim proc As New Process
        proc.StartInfo.WorkingDirectory = parPath
        proc.StartInfo.FileName = parFileName
        proc.StartInfo.Arguments = parArguments
        proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        proc.Start()
        proc.Close()
    End Sub

    ' Search IMDB
    Private Sub IMDBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IMDBToolStripMenuItem.Click
        ' Searches with the title of the current row, percent-encoded so spaces and & stay inside
        ' the query value.
        StartProcess("", "http://www.imdb.com/find?s=all&q=" & Uri.EscapeDataString(DataGridView1(0, DataGridView1.CurrentRow.Index).Value), "")
    End Sub

    ' Search MovieMeter
    Private Sub MovieMeterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovieMeterToolStripMenuItem.Click
        StartProcess("", "http://www.moviemeter.nl/film/search/" & Uri.EscapeDataString(DataGridView1(0, DataGridView1.CurrentRow.Index).Value), "")
    End Sub

    ' Meuse rightclick uon row
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right click makes the row under the pointer current so the context menu acts on it;
            ' clicks that hit row -1, such as the header, change nothing.
            Dim hti As System.Windows.Forms.DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
            If hti.RowIndex = -1 Then Exit Sub
            DataGridView1.CurrentCell = DataGridView1.Rows(hti.RowIndex).Cells(0)
        End If
    End Sub

    ' User clicks find-button
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        FindTitles()
    End Sub

    ' Show selected titles
    Private Sub FindTitles()
        Dim i As Integer
        For i = 0 To DataGridView1.RowCount - 1
            ' Case-insensitive substring search over title, filter and note; rows that miss are
            ' hidden, not removed, so Save still writes them. An empty search text matches every
            ' row.
            If UCase(DataGridView1(0, i).Value.ToString).Contains(Trim(UCase(txtFindTitles.Text))) Or UCase(DataGridView1(1, i).Value.ToString).Contains(Trim(UCase(txtFindTitles.Text))) Or UCase(DataGridView1(2, i).Value.ToString).Contains(Trim(UCase(txtFindTitles.Text))) Then
                DataGridView1.Rows(i).Visible = True
            Else : DataGridView1.Rows(i).Visible = False
            End If
        Next
    End Sub

    ' Find-textbox is cleared, reset table
    Private Sub ResetFindTitles()
        Dim i As Integer
        For i = 0 To DataGridView1.RowCount - 1
            ' Shows all rows again; called when the options box collapses with search text
            ' present.
            DataGridView1.Rows(i).Visible = True
        Next
    End Sub

    ' Find-textbox content changed
    Private Sub txtFindTitles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFindTitles.TextChanged
        FindTitles()
    End Sub

    ' Go to trailer1
    Private Sub btnTrailers1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrailers1.Click
        StartProcess("", "http://trailers.apple.com/", "")
        ' Opens the page and collapses the options box.
        Me.grpOptions.Height = 34
    End Sub

    ' Go to trailer2
    Private Sub btnTrailers2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrailers2.Click
        StartProcess("", "http://www.hd-trailers.net/", "")
        Me.grpOptions.Height = 34
    End Sub

    ' User clicks about-button
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        grpOptions.Height = 34
        strMsgBoxAction = "About"
        ShowMsgBox()
    End Sub

    ' Set allways ontop
    Private Sub chkAllwaysOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllwaysOnTop.CheckedChanged
        If chkAllwaysOnTop.Checked = True Then Me.TopMost = True Else Me.TopMost = False
        grpOptions.Height = 34
        lblOptions.Text = "More..."
    End Sub

    ' Start XML-File Editor
    Private Sub btnXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXML.Click
        ' The editor is started without waiting for it, and the reload prompt opens right away;
        ' answering Yes rereads both files.
        If File.Exists(Application.StartupPath & "\SpotDogXMLEditor.exe") Then
            StartProcess(Application.StartupPath, "SpotDogXMLEditor.exe", "")
            strMsgBoxAction = "ReloadFiltersXML"
            ShowMsgBox()
            grpOptions.Height = 34
        Else
            strMsgBoxAction = "SpotDogXMLEditorNotFound"
            ShowMsgBox()
        End If
    End Sub

    ' Show backup-groupbox
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        grpBackup.Visible = True
        grpBackup.BringToFront()
        grpOptions.Height = 40
        lblOptions.Text = "Close"
        ' The time shown is the backup's creation time, which MakeBackup sets to the moment of
        ' copying.
        If File.Exists(FileLocation & "\filters.bak") Then
            lblBackupResult.Text = "Last backup: " & File.GetCreationTime(FileLocation & "\filters.bak")
        Else : lblBackupResult.Text = "Last backup: none found"
        End If
    End Sub

    ' Make backup of filters
    Private Sub btnMakeBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMakeBackup.Click
        MakeBackup()
    End Sub

    ' Make backup
    Private Sub MakeBackup()
        ' Backups are made only when filters.xml exists, and SpotDog.bak only when SpotDog.xml
        ' exists too; each old backup is deleted first and the copy's creation time is set to now.
        If File.Exists(FileLocation & FileName) Then
            If File.Exists(FileLocation & "\filters.bak") Then File.Delete(FileLocation & "\filters.bak")
            File.Copy(FileLocation & FileName, FileLocation & "\filters.bak")
            File.SetCreationTime(FileLocation & "\filters.bak", DateTime.Now)
            If File.Exists(FileLocation & FileName_sd) Then
                If File.Exists(FileLocation & "\SpotDog.bak") Then File.Delete(FileLocation & "\SpotDog.bak")
                File.Copy(FileLocation & FileName_sd, FileLocation & "\SpotDog.bak")
                File.SetCreationTime(FileLocation & "\SpotDog.bak", DateTime.Now)
            End If
            lblBackupResult.Text = "Backup created."
        End If
    End Sub

    ' Restore backup or give warning if new filters are not saved yet
    Private Sub btnRestoreBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreBackup.Click
        ' Unsaved edits would be lost, so confirmation comes first; its Yes calls RestoreBackup.
        If btnSave.Enabled Then
            strMsgBoxAction = "RestoreBackup"
            ShowMsgBox()
        Else
            RestoreBackup()
        End If
    End Sub

    ' Restore backup
    Private Sub RestoreBackup()
        ' Each file is replaced only when both it and its backup exist; both documents and combos
        ' are then reloaded and the first listed filter is selected, dropping unsaved grid edits.
        If File.Exists(FileLocation & FileName) Then
            If File.Exists(FileLocation & "\filters.bak") Then
                File.Delete(FileLocation & "\filters.xml")
                File.Copy(FileLocation & "\filters.bak", FileLocation & FileName)
            End If
            If File.Exists(FileLocation & FileName_sd) Then
                If File.Exists(FileLocation & "\SpotDog.bak") Then
                    File.Delete(FileLocation & "\SpotDog.xml")
                    File.Copy(FileLocation & "\SpotDog.bak", FileLocation & FileName_sd)
                End If
            End If
            LoadFilterXML()
            LoadDogSpotXML()
            SetCmbDogSpotFilters()
            cmbSpotDogFilters.Text = cmbSpotDogFilters.Items(0)
            lblBackupResult.Text = "Backup loaded."
        End If
    End Sub

#End Region

End Class
