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
End Class
