Imports System.Windows.Forms
Imports Xunit

Public Class AppTests
    <Fact>
    Public Sub SavesSettingsWhenAppShutsDown()
        Dim saved = False
        AddHandler Global.My.Settings.SettingsSaving, Sub() saved = True
        ' Once the message loop goes idle, closing the first open form ends Run, so the shutdown
        ' path runs.
        AddHandler Application.Idle, Sub() If Global.My.Application.OpenForms.Count > 0 Then Global.My.Application.OpenForms(0).Close()
        Global.My.Application.Run(New String() {})
        ' The SettingsSaving handler set the flag during that shutdown.
        Assert.True(saved)
    End Sub
End Class
