Imports OgaLandlord

Public Class LaunchPadTests
    Inherits FormTest

    <Fact>
    Public Sub StartOpensOnTheLoginPanel()
        Dim LaunchPad As Frm_LaunchPad = Forms.Frm_LaunchPad
        LaunchPad.Show()
        Assert.True(LaunchPad.Pan_Login.Visible)
        Assert.False(LaunchPad.Pan_Menu.Visible)
    End Sub
End Class
