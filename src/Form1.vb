Public Class Form1

    ''' <summary>
    ''' Puts a new tab with the given caption into TabControl, holding a browser that fills it and
    ''' opens the engine's home page.
    ''' </summary>
    Private Function AddTab(ByVal Caption As String, ByVal HomePage As String) As WebBrowser
        Dim Page As New TabPage(Caption)
        Dim Browser As New WebBrowser
        Browser.Dock = DockStyle.Fill
        Page.Controls.Add(Browser)
        TabControl.TabPages.Add(Page)
        Browser.Navigate(HomePage) 'Open the engine's home page
        Return Browser
    End Function

    Private Sub AddToFavoritesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToFavoritesToolStripMenuItem.Click
        Favorities.Show() 'Show the Add to Favorites dialog
    End Sub

    Private Sub MultiwindowToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiwindowToolStripMenuItem.CheckedChanged
        TabControl.Visible = MultiwindowToolStripMenuItem.Checked 'Show or hide the tabs
    End Sub

End Class
