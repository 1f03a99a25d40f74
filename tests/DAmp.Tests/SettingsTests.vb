Imports DAmp
Imports Xunit

Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsKeepTheDefaultsThatWereNeverRead()
        Dim cSettings As New Global.DAmp.My.MySettings
        cSettings.PLFolder = "/tmp"
        cSettings.Save()
        ' The reloaded settings must still hold the default video extensions and 12 for the 80 Hz
        ' band, although neither was read before saving.
        Dim cReloaded As New Global.DAmp.My.MySettings
        Assert.Contains("*.avi", cReloaded.MVideoExt)
        Assert.Equal(12, cReloaded.EqualizerBand80Hz)
    End Sub
End Class
