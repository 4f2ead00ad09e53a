''' <summary>
''' Edits the lines of an XML filter file kept under the common application data folder, with one
''' list entry per line, a colour-highlighted single-line editor and a bracket balance check. File
''' text goes from ReadFile into strFile, Populate_ListBox splits it into lbox_Filters, and
''' selecting an entry sends it through SetRtf, which reformats and colours it in the scratch box
''' rtf_XMLtmp and then copies the result into rtf_XMLEdit. Typing, reordering, copying, removing
''' and drag-and-drop write back into the list and enable btnSave, whose click joins the list into
''' strFile and calls WriteFile. btnSave.Enabled serves as the unsaved-changes flag checked on
''' reload, file switch and closing. Confirmations use an in-form panel: callers set
''' strMsgBoxAction, call ShowMsgBox, and the three panel buttons branch on that same string.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Folder has no trailing separator, so FileName must start with a backslash for the plain
    ''' concatenation used by ReadFile, WriteFile and the not-found message.
    ''' </summary>
    Dim FileLocation As String = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) + "\Spotnet"
    Dim FileName As String = "\filters.xml"
    ''' <summary>
    ''' Whole file text, filled by ReadFile and rebuilt by btnSave_Click just before WriteFile.
    ''' </summary>
    Dim strFile As String
    ''' <summary>
    ''' Set by KeyPress to the typed printable character (or empty for control keys) and read and
    ''' cleared by KeyUp.
    ''' </summary>
    Dim strKeyChar As String = ""
    ''' <summary>
    ''' Selects the panel's texts and buttons in ShowMsgBox and the branch taken by each panel
    ''' button, so it must be set before ShowMsgBox is called.
    ''' </summary>
    Dim strMsgBoxAction As String
    Dim blnFormClosing As Boolean = False
    ''' <summary>
    ''' Lets cmbXMLFiles_GotFocus skip its unsaved-changes warning once.
    ''' </summary>
    Dim blnFirstRun As Boolean = True
    ''' <summary>
    ''' Mouse offset inside lblMsgBox at button-down, used by MouseMove to drag the panel.
    ''' </summary>
    Dim intOrigX As Integer
    Dim intOrigY As Integer

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FormInit()
    End Sub

    Private Sub FormInit()
        ' Restores the bounds and splitter saved by Form1_FormClosing.
        Me.Location = My.Settings.MainFormLocation
        Me.Size = My.Settings.MainFormSize
        SplitContainer1.SplitterDistance = My.Settings.SplitterDistance

        ' Only the combo text is set here; the file is read by Reload, which
        ' cmbXMLFiles_SelectedIndexChanged calls.
        cmbXMLFiles.Text = "filters.xml"
        blnFirstRun = False

        ' Center Message Box.
        pnlMsgBox.Left = (Me.Width - 16 - pnlMsgBox.Width) / 2
        ' Example: form 816 x 638 and panel 400 x 200 give Left (816-16-400)/2 = 200 and Top
        ' (638-38-200)/2 = 200; Form1_Resize repeats this formula.
        pnlMsgBox.Top = (Me.Height - 38 - pnlMsgBox.Height) / 2

    End Sub

    ' Main XML stuff.
    Private Sub ReadFile()

        ' A missing file leaves strFile empty and shows the XMLFileNotFound panel instead of
        ' throwing.
        If System.IO.File.Exists(FileLocation & FileName) Then
            Dim objReader As System.IO.StreamReader
            objReader = System.IO.File.OpenText(FileLocation & FileName)
            strFile = objReader.ReadToEnd()
            objReader.Dispose()
        Else
            strFile = ""
            strMsgBoxAction = "XMLFileNotFound"
            ShowMsgBox()
        End If


    End Sub

    Private Sub WriteFile()
        Dim objWriter As System.IO.StreamWriter
        ' CreateText replaces any existing file with the full contents of strFile.
        objWriter = System.IO.File.CreateText(FileLocation & FileName)
        objWriter.Write(strFile)
        objWriter.Dispose()

    End Sub

    Private Sub Populate_ListBox()
        lbox_Filters.Items.Clear()

        ' Splits on LF only, and lines that Trim leaves empty are dropped, so blank lines are not
        ' written back on save.
        For Each Substring As String In strFile.Split(Chr(10))
            If Trim(Substring) = "" Then
            Else
                lbox_Filters.Items.Add(Substring)
            End If
        Next
        ' The first and last entries are left out of the count, matching the move, copy, remove
        ' and drag guards that keep index 0 and the last index in place.
        lblNrOfFilters.Text = "Number of items: " & lbox_Filters.Items.Count - 2

    End Sub

    Private Sub SetRtf(parString As String)
        Dim strArray() As String
        ' All line breaks are removed first so a reformatted entry can be fed back in without its
        ' breaks piling up.
        parString = Trim(parString)
        parString = parString.Replace(Chr(10), "")
        parString = parString.Replace(vbCr, "")
        parString = parString.Replace(vbCrLf, "")

        ' For Filter entries, a ChrW(167) marker goes after the first "><" and before the last
        ' "><", splitting the line into head, body and tail; head parentheses and body angle
        ' brackets become placeholder words, so neither is coloured nor counted by
        ' CheckPunctuation. Example: <F N="a"><Q>x</Q></F> becomes head <F N="a">< , body Q>x</Q
        ' and tail ></F>, then after rejoining and the "><" break it reads <F N="a"> /
        ' <QgreaterthanxlesserthanQ> / </F> on three lines.
        If parString.Contains("<Filter Name") Then
            If parString.IndexOf("><") > -1 Then
                parString = parString.Insert(parString.IndexOf("><") + 2, ChrW(167))
            End If
            ' The last "><" is searched on the already marked string; with only one "><" it equals
            ' the first, so no second marker is added and there are only two parts.
            If parString.LastIndexOf("><") > -1 And parString.LastIndexOf("><") > parString.IndexOf("><") Then
                parString = parString.Insert(parString.LastIndexOf("><"), ChrW(167))
            End If
            strArray = Split(parString, ChrW(167))
            strArray(0) = strArray(0).Replace("(", "parensopen").Replace(")", "parensclose")
            If strArray.Count > 1 Then
                parString = strArray(0) + strArray(1).Replace("<", "lesserthan").Replace(">", "greaterthan")
            End If
            If strArray.Count > 2 Then
                parString = parString + strArray(2)
            End If
            parString = parString.Replace("><", ">" & Chr(10) & "<")
        Else
            ' Titles and Notes entries get a break before each ChrW(166) that follows a ">" and
            ' before each closing tag.
            If parString.Contains("<Titles Name") Or parString.Contains("<Notes Name") Then
                parString = parString.Replace(">" & ChrW(166), ">" & Chr(10) & ChrW(166))
                parString = parString.Replace("</", Chr(10) & "</")
            Else
            End If
        End If
        rtf_XMLEdit.ResetText()
        rtf_XMLtmp.ResetText()
        rtf_XMLtmp.Text = parString

        ' Each call colours every occurrence in rtf_XMLtmp; brackets, square brackets, parentheses
        ' and the ChrW(166) separator get separate colours.
        MakeRtf("<", FontStyle.Bold, Color.Blue, rtf_XMLtmp)
        MakeRtf("</", FontStyle.Bold, Color.Blue, rtf_XMLtmp)
        MakeRtf(">", FontStyle.Bold, Color.Blue, rtf_XMLtmp)
        MakeRtf("[", FontStyle.Bold, Color.Green, rtf_XMLtmp)
        MakeRtf("]", FontStyle.Bold, Color.Green, rtf_XMLtmp)
        MakeRtf("(", FontStyle.Bold, Color.Red, rtf_XMLtmp)
        MakeRtf(")", FontStyle.Bold, Color.Red, rtf_XMLtmp)
        MakeRtf(ChrW(166), FontStyle.Bold, Color.Fuchsia, rtf_XMLtmp)

        MakeRtf("No SpotDog filters added yet...", FontStyle.Italic, Color.Gray, rtf_XMLtmp)

        ' Runs while the placeholder words are still in the text, so the masked characters are not
        ' counted.
        CheckPunctuation()

        ' Placeholders are swapped back inside the RTF markup, after colouring, so the restored
        ' characters keep the default formatting.
        rtf_XMLtmp.Rtf = rtf_XMLtmp.Rtf.Replace("lesserthan", "<")
        rtf_XMLtmp.Rtf = rtf_XMLtmp.Rtf.Replace("greaterthan", ">")
        rtf_XMLtmp.Rtf = rtf_XMLtmp.Rtf.Replace("parensopen", "(")
        rtf_XMLtmp.Rtf = rtf_XMLtmp.Rtf.Replace("parensclose", ")")

        rtf_XMLEdit.Rtf = rtf_XMLtmp.Rtf
        ' Puts the caret at the end; the KeyUp handler restores its own saved position afterwards.
        rtf_XMLEdit.Select(rtf_XMLEdit.TextLength, 0)

    End Sub

    Public Sub MakeRtf(strChar As String, parFont As FontStyle, parColor As Color, parRtfBox As RichTextBox)

        Dim i As Integer
        Dim intStartPos As Integer = -1
        ' One bold or italic copy of the box font is shared by every match.
        Dim f1 As New Font(parRtfBox.Font, parFont)
        i = parRtfBox.Find(strChar)
        ' Find returns -1 when nothing more is found, which is not greater than the previous
        ' position and ends the loop; each next search starts one character past the last match.
        While i > intStartPos
            parRtfBox.Select(i, Len(strChar))
            parRtfBox.SelectionFont = f1
            parRtfBox.SelectionColor = parColor
            parRtfBox.Select(i + 1, 0)
            intStartPos = i
            i = parRtfBox.Find(strChar, i + 1, RichTextBoxFinds.None)
        End While

    End Sub

    Private Sub CheckPunctuation()
        lblValidation.Text = ""
        ' Each pair call appends a "Missing" note to lblValidation only when its counts differ.
        ' Example: 3 "<", 2 ">" and 1 "(" with 2 ")" give: Missing: 1 x ">", and 1 x "(" ?
        Call PunctuationCount("<", ">")
        Call PunctuationCount("[", "]")
        Call PunctuationCount("(", ")")


        ' PunctuationCount always leaves the label bold red, so the OK case resets font and colour
        ' itself.
        If lblValidation.Text = "" Then
            lblValidation.Font = New Font(lblValidation.Font, FontStyle.Regular)
            lblValidation.ForeColor = Color.Black
            lblValidation.Text = "Punctuation seems to be OK..."
        Else
            lblValidation.Text += " ?"
        End If
    End Sub

    Private Sub PunctuationCount(strOpen As String, strClose As String)
        Dim intDiff As Integer = 0
        lblValidation.Font = New Font(lblValidation.Font, FontStyle.Bold)
        lblValidation.ForeColor = Color.Red

        ' Splitting on a one-character delimiter yields occurrences plus one pieces, so this is
        ' opening count minus closing count: positive means closers are missing, negative means
        ' openers are.
        intDiff = rtf_XMLtmp.Text.Split(strOpen).Count - 1 - rtf_XMLtmp.Text.Split(strClose).Count + 1
        If lblValidation.Text <> "" And intDiff <> 0 Then
            lblValidation.Text += ", and "
        ElseIf intDiff <> 0 Then
            lblValidation.Text = "Missing: "
        End If


        Select Case intDiff
            Case 0
            Case 1
                lblValidation.Text += intDiff & " x " & Chr(34) & strClose & Chr(34)
            Case -1
                lblValidation.Text += -intDiff & " x " & Chr(34) & strOpen & Chr(34)
            Case Is > 0
                lblValidation.Text += intDiff & " x " & Chr(34) & strClose & Chr(34)
            Case Is < 0
                lblValidation.Text += -intDiff & " x " & Chr(34) & strOpen & Chr(34)
        End Select

    End Sub


    'Events
    Private Sub rtfXML_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rtf_XMLEdit.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter is swallowed so an entry stays one line, since each list entry is one line of
            ' the file.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub rtfXML_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles rtf_XMLEdit.KeyPress

        If Char.IsControl(e.KeyChar) Then
            strKeyChar = ""
        Else
            strKeyChar = e.KeyChar
        End If

    End Sub

    Private Sub rtfXML_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rtf_XMLEdit.KeyUp
        Dim intTempCaretPos As Integer

        ' The editor is reformatted only after a printable key or Delete, Backspace or Ctrl; other
        ' keys such as arrows leave text and caret alone.
        If (strKeyChar = "") And e.KeyCode <> Keys.Delete And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.ControlKey Then

        Else
            ' SetRtf replaces the whole text and moves the caret to the end, so the position is
            ' saved and put back.
            intTempCaretPos = rtf_XMLEdit.SelectionStart
            SetRtf(rtf_XMLEdit.Text)
            rtf_XMLEdit.SelectionStart = intTempCaretPos

            ' Only a selected list item takes the text. Newlines added by SetRtf are stripped and
            ' the two-space indent is put back before the entry goes into the list.
            If lbox_Filters.SelectedIndex >= 0 Then
                lbox_Filters.Items.Item(lbox_Filters.SelectedIndex) = "  " + rtf_XMLEdit.Text.Replace(Chr(10), "")
                btnSave.Enabled = True
            End If
            strKeyChar = ""
        End If

    End Sub

    Private Function StripSpaces(parStr As String) As String
        Dim intPos As Integer = 0
        Dim strBehindSpace As String
        Dim strInFrontSpace As String

        strBehindSpace = "([<"
        strInFrontSpace = ")]> "

        ' Removes a space if it follows one of "([<" or precedes one of ")]>" or another space,
        ' which also collapses runs of spaces. Example: "( a  b )" becomes "(a b)".
        intPos = parStr.IndexOf(" ")

        While intPos >= 0
            If strBehindSpace.Contains(parStr.Chars(intPos - 1)) Or strInFrontSpace.Contains(parStr.Chars(intPos + 1)) Then
                parStr = parStr.Remove(intPos, 1)
                ' After a removal the search restarts at the same index, so the character that
                ' moved into that spot is checked too.
                intPos = parStr.IndexOf(" ", intPos)
            Else
                intPos = parStr.IndexOf(" ", intPos + 1)
            End If
        End While



        Return parStr
    End Function

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim i As Integer = 0
        strFile = ""
        ' Every entry, the last included, is written with a trailing LF.
        While i <= lbox_Filters.Items.Count - 1
            strFile = strFile & lbox_Filters.Items.Item(i) & Chr(10)
            i += 1
        End While
        WriteFile()
        ' Disabling Save also clears the unsaved-changes state checked by reload, file switch and
        ' closing.
        btnSave.Enabled = False

    End Sub

    Private Sub lbox_Filters_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles lbox_Filters.KeyUp
        If lbox_Filters.SelectedIndex >= 0 Then
            SetRtf(lbox_Filters.Items.Item(lbox_Filters.SelectedIndex))
        End If
    End Sub

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        Dim strTemp As String

        ' Index 1 cannot move up, so nothing is swapped into the first line, and the last line is
        ' never moved.
        If lbox_Filters.SelectedIndex > 1 And lbox_Filters.SelectedIndex < lbox_Filters.Items.Count - 1 Then
            strTemp = lbox_Filters.Items.Item(lbox_Filters.SelectedIndex - 1)
            lbox_Filters.Items.Item(lbox_Filters.SelectedIndex - 1) = lbox_Filters.Items.Item(lbox_Filters.SelectedIndex)
            lbox_Filters.Items.Item(lbox_Filters.SelectedIndex) = strTemp
            lbox_Filters.SelectedIndex = lbox_Filters.SelectedIndex - 1
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click

        Dim strTemp As String

        ' Stops one entry before the last line, so nothing is swapped into the final position.
        If lbox_Filters.SelectedIndex > 0 And lbox_Filters.SelectedIndex < lbox_Filters.Items.Count - 2 Then
            strTemp = lbox_Filters.Items.Item(lbox_Filters.SelectedIndex + 1)
            lbox_Filters.Items.Item(lbox_Filters.SelectedIndex + 1) = lbox_Filters.Items.Item(lbox_Filters.SelectedIndex)
            lbox_Filters.Items.Item(lbox_Filters.SelectedIndex) = strTemp
            lbox_Filters.SelectedIndex = lbox_Filters.SelectedIndex + 1
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        If lbox_Filters.SelectedIndex > 0 And lbox_Filters.SelectedIndex < lbox_Filters.Items.Count - 1 Then
            ' The copy goes directly below the original and the selection stays on the original.
            lbox_Filters.Items.Insert(lbox_Filters.SelectedIndex + 1, lbox_Filters.Items.Item(lbox_Filters.SelectedIndex))
            lblNrOfFilters.Text = "Number of items: " & lbox_Filters.Items.Count - 2
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        Dim intTemp As Integer
        If lbox_Filters.SelectedIndex > 0 And lbox_Filters.SelectedIndex < lbox_Filters.Items.Count - 1 Then
            intTemp = lbox_Filters.SelectedIndex
            lbox_Filters.Items.RemoveAt(lbox_Filters.SelectedIndex)

            ' Reselecting the old index selects the entry that followed the removed one.
            lbox_Filters.SelectedIndex = intTemp
            lblNrOfFilters.Text = "Number of items: " & lbox_Filters.Items.Count - 2
            btnSave.Enabled = True
        End If

    End Sub

    Private Sub btnStripSpaces_Click(sender As System.Object, e As System.EventArgs) Handles btnStripSpaces.Click
        If Not Trim(rtf_XMLEdit.Text) = "" And lbox_Filters.SelectedIndex >= 0 Then
            ' The stripped text is reformatted through SetRtf before being stored.
            SetRtf(StripSpaces(rtf_XMLEdit.Text))
            ' Drops the line breaks SetRtf made and restores the indent before storing the entry.
            lbox_Filters.Items.Item(lbox_Filters.SelectedIndex) = "  " + rtf_XMLEdit.Text.Replace(Chr(10), "")
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub btnReload_Click(sender As System.Object, e As System.EventArgs) Handles btnReload.Click
        Dim intTemp As Integer

        ' With unsaved changes, the reload happens only from the panel's Yes button, which repeats
        ' the else branch.
        If btnSave.Enabled Then
            strMsgBoxAction = "ReloadXML"
            ShowMsgBox()
        Else
            intTemp = lbox_Filters.SelectedIndex
            Reload()
            lbox_Filters.SelectedIndex = intTemp
            If lbox_Filters.SelectedIndex >= 0 Then
                SetRtf(lbox_Filters.Items.Item(lbox_Filters.SelectedIndex))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Callers restore the selected index themselves, because repopulating the list clears it.
    ''' </summary>
    Private Sub Reload()
        ReadFile()
        Populate_ListBox()
        rtf_XMLEdit.Clear()
    End Sub

    Private Sub lbox_Filters_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbox_Filters.MouseDown
        Dim intIndex As Integer = lbox_Filters.IndexFromPoint(e.Location)
        If intIndex > 0 And intIndex < (lbox_Filters.Items.Count - 1) Then
            ' The dragged index is sent as text and DoDragDrop returns only after the drag ends,
            ' so the editor below shows the entry selected at that point.
            lbox_Filters.DoDragDrop(intIndex.ToString, DragDropEffects.Move)
        End If
        If lbox_Filters.SelectedIndex >= 0 Then
            SetRtf(lbox_Filters.Items.Item(lbox_Filters.SelectedIndex))
        End If
    End Sub

    Private Sub lbox_Filters_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lbox_Filters.DragOver
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Move
            ' Selection follows the pointer so the drop target is highlighted.
            lbox_Filters.SelectedIndex = lbox_Filters.IndexFromPoint(lbox_Filters.PointToClient(New Point(e.X, e.Y)))
        End If
    End Sub

    Private Sub lbox_Filters_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lbox_Filters.DragDrop
        Dim intIndex1 As Integer
        Dim intIndex2 As Integer
        Dim objMove As Object

        If e.Data.GetDataPresent(DataFormats.Text) Then
            intIndex1 = CInt(e.Data.GetData(DataFormats.Text))
            intIndex2 = lbox_Filters.IndexFromPoint(lbox_Filters.PointToClient(New Point(e.X, e.Y)))
            ' As in MouseDown, the first and last lines stay in place.
            If intIndex2 > 0 And intIndex2 < (lbox_Filters.Items.Count - 1) Then
                ' The item is taken out and reinserted at the target index, and the selection
                ' follows it.
                objMove = lbox_Filters.Items.Item(intIndex1)
                lbox_Filters.Items.Remove(objMove)
                lbox_Filters.Items.Insert(intIndex2, objMove)
                lbox_Filters.SelectedIndex = intIndex2
                btnSave.Enabled = True
            End If
        End If
    End Sub


    Private Sub lblMsgBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblMsgBox.MouseDown
        ' Get location X and Y values on mouse down and store them for later use in the MouseMove sub.
        intOrigX = e.X
        intOrigY = e.Y
    End Sub

    Private Sub lblMsgBox_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblMsgBox.MouseMove
        ' Check to see if the left Mouse Button is being pressed.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moves the panel by how far the pointer moved from where it was pressed inside the
            ' title label.
            Me.pnlMsgBox.Top = Me.pnlMsgBox.Top + (e.Y - intOrigY)
            Me.pnlMsgBox.Left = Me.pnlMsgBox.Left + (e.X - intOrigX)
            Me.pnlMsgBox.Refresh()
        End If
    End Sub

    Private Sub lblMsgBox_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lblMsgBox.MouseUp
        ' On release the panel is clamped inside the form using the same 16 and 38 offsets as the
        ' centering code.
        If pnlMsgBox.Top < 0 Then pnlMsgBox.Top = 0
        If pnlMsgBox.Top > Me.Height - pnlMsgBox.Height - 38 Then pnlMsgBox.Top = Me.Height - pnlMsgBox.Height - 38
        If pnlMsgBox.Left < 0 Then pnlMsgBox.Left = 0
        If pnlMsgBox.Left > Me.Width - pnlMsgBox.Width - 16 Then pnlMsgBox.Left = Me.Width - pnlMsgBox.Width - 16

    End Sub

    Private Sub ShowMsgBox()

        ' The form areas stay disabled until one of the panel buttons calls EnableForm.
        DissableForm()

        ' An action not listed here leaves the texts and buttons from the previous message.
        Select Case strMsgBoxAction

            Case "FormClosing"
                lblMsgBox.Text = "  Confirmation."
                lblMsgBoxMsg.Text = "Exit without saving?"

                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"

                btnMsgBoxMid.Visible = False

                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"

            Case "Leavefilter"
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "Current filter not saved!"

                btnMsgBoxLeft.Visible = False

                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"

                btnMsgBoxRight.Visible = False

            Case "XMLFileNotFound"
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "File: " + Chr(34) & FileLocation & FileName & Chr(34) & " not found!"

                btnMsgBoxLeft.Visible = False

                btnMsgBoxMid.Visible = True
                btnMsgBoxMid.Text = "&Ok"

                btnMsgBoxRight.Visible = False

            Case "ReloadXML"
                lblMsgBox.Text = "  Warning!"
                lblMsgBoxMsg.Text = "Made changes will be lost," & Chr(10) & "are you sure you want to continue?"

                btnMsgBoxLeft.Visible = True
                btnMsgBoxLeft.Text = "&Yes"

                btnMsgBoxMid.Visible = False

                btnMsgBoxRight.Visible = True
                btnMsgBoxRight.Text = "&No"


        End Select

        pnlMsgBox.Visible = True
        pnlMsgBox.BringToFront()

    End Sub

    Private Sub btnMsgBoxLeft_Click(sender As System.Object, e As System.EventArgs) Handles btnMsgBoxLeft.Click
        Dim intTemp As Integer

        Select Case strMsgBoxAction
            Case "FormClosing"
                ' Setting the flag stops Form1_FormClosing from cancelling, so this Close goes
                ' through.
                blnFormClosing = True
                Me.Close()
            Case "Leavefilter" ' <-- This selection is not available, Added this so a "yes" selection can be added later again.
            Case "XMLFileNotFound"
            Case "ReloadXML"
                ' Same reload as btnReload_Click's no-changes path, keeping the selected entry.
                intTemp = lbox_Filters.SelectedIndex
                Reload()
                lbox_Filters.SelectedIndex = intTemp
                If lbox_Filters.SelectedIndex >= 0 Then
                    SetRtf(lbox_Filters.Items.Item(lbox_Filters.SelectedIndex))
                End If
        End Select

        pnlMsgBox.Visible = False
        EnableForm()

    End Sub

    Private Sub btnMsgBoxMid_Click(sender As System.Object, e As System.EventArgs) Handles btnMsgBoxMid.Click
        Select Case strMsgBoxAction
            Case "FormClosing"
            Case "Leavefilter"
                cmbXMLFiles.Focus()
            Case "XMLFileNotFound"
                ' Ensures strFile holds no stale text after the missing-file warning.
                strFile = ""
            Case "ReloadXML"
        End Select

        pnlMsgBox.Visible = False
        EnableForm()
    End Sub

    Private Sub btnMsgBoxRight_Click(sender As System.Object, e As System.EventArgs) Handles btnMsgBoxRight.Click

        Select Case strMsgBoxAction
            Case "FormClosing"
            Case "Leavefilter"
            Case "XMLFileNotFound"
            Case "ReloadXML"
        End Select

        EnableForm()
        pnlMsgBox.Visible = False

    End Sub

    Private Sub DissableForm()
        ' Disables the main areas so only the message panel takes input while it is shown.
        SplitContainer1.Enabled = False
        pnlBottom.Enabled = False
    End Sub

    Private Sub EnableForm()
        SplitContainer1.Enabled = True
        pnlBottom.Enabled = True
    End Sub


    'Form events.
    Private Sub Form1_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Center Message Box on Mainform.
        pnlMsgBox.Left = (Me.Width - 16 - pnlMsgBox.Width) / 2
        pnlMsgBox.Top = (Me.Height - 38 - pnlMsgBox.Height) / 2
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With unsaved changes, the first close attempt is cancelled and asks for confirmation;
        ' the Yes button sets blnFormClosing and closes again.
        If btnSave.Enabled Then
            If Not blnFormClosing Then
                e.Cancel = True
            End If

            strMsgBoxAction = "FormClosing"
            ShowMsgBox()
        End If

        ' Bounds are stored only in the normal window state, so maximized or minimized bounds are
        ' never restored by FormInit.
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.MainFormLocation = Me.Location
            My.Settings.MainFormSize = Me.Size
            My.Settings.SplitterDistance = SplitContainer1.SplitterDistance
        End If

    End Sub

    Private Sub cmbXMLFiles_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmbXMLFiles.GotFocus

        ' Warns about unsaved edits when the file selector gains focus, except on the first focus
        ' after blnFirstRun.
        If (btnSave.Enabled) Then
            If Not blnFirstRun Then
                strMsgBoxAction = "Leavefilter"
                ShowMsgBox()
            End If
        End If

        blnFirstRun = False

    End Sub

    Private Sub cmbXMLFiles_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbXMLFiles.SelectedIndexChanged
        ' The selected combo text becomes the file name in FileLocation, with the backslash that
        ' the concatenation needs.
        FileName = "\" & cmbXMLFiles.Text
        Reload()
        ' Reloading drops unsaved edits, so Save is disabled to match the file contents.
        btnSave.Enabled = False

    End Sub

    Private Sub rtf_XMLEdit_TextChanged(sender As Object, e As EventArgs) Handles rtf_XMLEdit.TextChanged

    End Sub
End Class
