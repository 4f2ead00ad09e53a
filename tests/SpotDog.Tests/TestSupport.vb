Imports System.IO
Imports System.Reflection

''' <summary>
''' Starts the two programs' forms on files in a temporary folder and works their controls.
''' Each test class inherits it; Dispose drops the forms and the folder.
''' </summary>
Public MustInherit Class TestSupport
    Implements IDisposable

    Protected Const FiltersXml As String =
        "<Filters>" & vbLf &
        "  <Filter Name=""SD_Movies""><![CDATA[(Cat = 0 AND ((Title LIKE '%Alien%') OR (Title LIKE '%Heat%' AND Title LIKE '%Disable%')))]]></Filter>" & vbLf &
        "  <Filter Name=""SD_Series""><![CDATA[Cat = 1]]></Filter>" & vbLf &
        "  <Filter Name=""Music""><![CDATA[(Cat = 2)]]></Filter>" & vbLf &
        "</Filters>" & vbLf
    Protected Const SpotDogXml As String =
        "<SpotDog>" & vbLf &
        "  <Titles Name=""SD_Movies"">¦Alien¦Heat</Titles>" & vbLf &
        "  <Notes Name=""SD_Movies"">¦Scary (Top)¦</Notes>" & vbLf &
        "</SpotDog>" & vbLf

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly forms As New List(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Global.SpotDog.My.MySettings.Default.LastSelectedFilter = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In forms
            form.Dispose()
        Next
        Directory.Delete(Folder, True)
    End Sub

    ' Writes a file of the temporary folder; Nothing removes it.
    Protected Sub WriteFile(name As String, text As String)
        If text Is Nothing Then File.Delete(FilePath(name)) Else File.WriteAllText(FilePath(name), text)
    End Sub

    Protected Function ReadFile(name As String) As String
        Return File.ReadAllText(FilePath(name))
    End Function

    Protected Function FilePath(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    ' Shows a form whose FileLocation is the temporary folder, as the program's start does.
    Protected Function Start(Of T As {Form, New})() As T
        Dim form As New T
        form.GetType().GetField("FileLocation", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, Folder)
        forms.Add(form)
        form.Show()
        Return form
    End Function

    ' Starts 001's main window on the sample files.
    Protected Function StartSpotDog(Optional filters As String = FiltersXml, Optional spotDog As String = SpotDogXml) As Global.SpotDog.Form1
        WriteFile("filters.xml", filters)
        WriteFile("SpotDog.xml", spotDog)
        Return Start(Of Global.SpotDog.Form1)()
    End Function

    ' Starts 002's editor on the given filters.xml and the sample SpotDog.xml.
    Protected Function StartEditor(Optional filters As String = FiltersXml) As Global.WindowsApplication1.Form1
        WriteFile("filters.xml", filters)
        WriteFile("SpotDog.xml", SpotDogXml)
        Return Start(Of Global.WindowsApplication1.Form1)()
    End Function

    ' Selects a line of the editor's list with the keyboard.
    Protected Shared Sub SelectLine(form As Global.WindowsApplication1.Form1, index As Integer)
        form.lbox_Filters.SelectedIndex = index
        Raise(form.lbox_Filters, "OnKeyUp", New KeyEventArgs(Keys.Down))
    End Sub

    ' Drops the line at index from onto the line at index onto, as a mouse drag of it ends.
    Protected Shared Sub DropLine(form As Global.WindowsApplication1.Form1, from As Integer, onto As Integer)
        Dim target = form.lbox_Filters.PointToScreen(form.lbox_Filters.GetItemRectangle(onto).Location + New Size(2, 2))
        Raise(form.lbox_Filters, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, from.ToString()), 0, target.X, target.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    Protected Shared Function Lines(form As Global.WindowsApplication1.Form1) As String()
        Return form.lbox_Filters.Items.Cast(Of String).ToArray()
    End Function

    ' Raises a control's event through its protected On... method, as the window system does.
    Protected Shared Sub Raise(control As Control, method As String, args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    ' Runs action while a timer hands the modal window that it opens to answer.
    Protected Shared Function Answering(action As Action, answer As Action(Of Form)) As Form
        Dim opened As Form = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       opened = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                       If opened IsNot Nothing Then
                                           timer.Stop()
                                           answer(opened)
                                       End If
                                   End Sub
            timer.Start()
            action()
        End Using
        Return opened
    End Function

    ' The grid's rows as "title|filter|note", in the order shown.
    Protected Shared Function Rows(form As Global.SpotDog.Form1) As String()
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()
    End Function
End Class
