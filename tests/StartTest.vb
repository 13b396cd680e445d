''' <summary>
''' Checks start-up: one font row per five bytes of fonty.fff, plus the title and menus.
''' </summary>
Public Class StartTest
    <Fact> Public Sub StartNacteFontAOknoMaTitulek()
        Dim f = Spustit()
        Assert.Equal(CInt(FileLen("fonty.fff") / 5), f.DataTable1.Rows.Count)
        Assert.Equal(" NCpopis ver.1.1.3 -  www.vendor.example ", f.Text)
        Assert.True(f.MenuItem17.Visible)
        Assert.False(f.MenuItem11.Visible)
    End Sub
End Class
