Imports System.IO

''' <summary>One test for each job of 001's main window.</summary>
Public Class SpotDogJobsTests
    Inherits TestSupport

    <Fact>
    Public Sub StartListsTheSpotDogFiltersAndSelectingOneShowsItsTitles()
        Dim settings = Global.SpotDog.My.MySettings.Default
        settings.MainFormLocation = New Point(30, 40)
        settings.LastSelectedFilter = "SD_Movies"
        Dim form = StartSpotDog(spotDog:=Nothing)
        Assert.Equal({"SD_Movies", "SD_Series"}, form.cmbSpotDogFilters.Items.Cast(Of String))
        Assert.Equal({"Music", "SD_Movies", "SD_Series"}, form.cmbOtherFilters.Items.Cast(Of String))
        Assert.Equal(New Point(30, 40), form.Location)
        Assert.Equal("SD_Movies", form.cmbSpotDogFilters.Text)
        Assert.Contains("<Titles Name=""SD_Movies"">", ReadFile("SpotDog.xml"))
        Assert.Equal({"Alien|Alien|", "Heat&Disable|Heat&Disable|"}, Rows(form))
        form.cmbSpotDogFilters.Text = "SD_Series"
        form.Location = New Point(50, 60)
        form.Close()
        Assert.Equal("SD_Series", settings.LastSelectedFilter)
        Assert.Equal(New Point(50, 60), settings.MainFormLocation)
    End Sub

    <Fact>
    Public Sub MissingFiltersXmlShowsTheWarningWhoseOkCloses()
        Dim form = StartSpotDog(filters:=Nothing)
        Assert.True(form.pnlMsgBox.Visible)
        Assert.Contains("filters.xml"" not found!", form.lblMsgBoxMsg.Text)
        form.btnMsgBoxMid.PerformClick()
        Assert.True(form.IsDisposed)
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
            Assert.Contains("<Filter Name=""SD_Movies"" Image=""" & picked & """>", ReadFile("filters.xml"))
            form.cmbSpotDogFilters.Text = "SD_Series"
            Assert.Null(form.btnIcon.BackgroundImage)
            form.cmbSpotDogFilters.Text = "SD_Movies"
            Assert.NotNull(form.btnIcon.BackgroundImage)
            Raise(form.btnIcon, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Assert.Equal("Delete icon?", form.lblMsgBoxMsg.Text)
            form.btnMsgBoxLeft.PerformClick()
            form.btnSave.PerformClick()
            Assert.Null(form.btnIcon.BackgroundImage)
            Assert.Contains("<Filter Name=""SD_Movies"">", ReadFile("filters.xml"))
        Finally
            Directory.Delete(icons, True)
        End Try
    End Sub

    ' Writes a blank icon file, the window's own.
    Private Shared Sub WriteIcon(file As String)
        Using stream = IO.File.Create(file)
            Call New Global.SpotDog.Form1().Icon.Save(stream)
        End Using
    End Sub
End Class
