Public Class Favorities

    ''' <summary>
    ''' Writes an Internet shortcut into the current user's Favorites folder. Any exception from the
    ''' folder lookup or the file write goes back to the caller.
    ''' </summary>
    Sub AddToFavorities(ByVal Title As String, ByVal URL As String)
        Dim FavoritiesPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Favorites) 'Get the Favorities folder path
        ' A Nothing title is treated as empty so the Replace calls below don't fail.
        Dim SafeTitle As String = If(Title, "")
        ' Each character that Windows forbids in a file name becomes an underscore, e.g. "News:
        ' A/B" becomes "News_ A_B". Path separators are among them, so the file always lands
        ' directly in the Favorites folder.
        For Each InvalidChar As Char In System.IO.Path.GetInvalidFileNameChars()
            SafeTitle = SafeTitle.Replace(InvalidChar, "_"c) 'Replace characters not allowed in file names
        Next
        ' A file with the same cleaned title is overwritten without asking, so "a/b" and "a:b"
        ' both end up in "a_b.url". An empty title gives a file named ".url".
        Dim UrlFile As New System.IO.FileInfo(FavoritiesPath & "\" & SafeTitle & ".url") 'Create url file in favorites folder
        Dim FavoriteFile As System.IO.StreamWriter = UrlFile.CreateText 'Create the file
        ' The section header must be the first line written; the URL key is read from inside this
        ' section.
        FavoriteFile.WriteLine("[InternetShortcut]") 'Write title of inernet shortcut
        FavoriteFile.WriteLine("URL=" & URL) 'Write URL line
        FavoriteFile.Close() 'Close
    End Sub

    Private Sub Favorities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the tabs are hidden, nothing is filled in and the dialog opens with empty boxes.
        If Form1.TabControl.Visible = True Then 'If in multiwindow mode
            ' Tab captions must match these strings exactly. A tab not listed here leaves both
            ' boxes empty, and the user can still type values in.
            If Form1.TabControl.SelectedTab.Text = "AllTheWeb" Then 'If activated web browser is AllTheWeb 
                TextBoxTitle.Text = Form1.WebBrowserAllTheWeb.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserAllTheWeb.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Altavista" Then 'If activated web browser is Altavista 
                TextBoxTitle.Text = Form1.WebBrowserAltavista.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserAltavista.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "AOL" Then 'If activated web browser is AOL 
                TextBoxTitle.Text = Form1.WebBrowserAOL.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserAOL.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Google" Then 'If activated web browser is Google
                TextBoxTitle.Text = Form1.WebBrowserGoogle.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserGoogle.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Lycos" Then 'If activated web browser is Lycos 
                TextBoxTitle.Text = Form1.WebBrowserLycos.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserLycos.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "MSN" Then 'If activated web browser is MSN 
                TextBoxTitle.Text = Form1.WebBrowserMSN.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserMSN.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Ask Jeeves for Kids" Then 'If activated web browser is AskJeevesKids 
                TextBoxTitle.Text = Form1.WebBrowserAskJeevesKids.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserAskJeevesKids.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Berit's Best Sites" Then 'If activated web browser is Berit's
                TextBoxTitle.Text = Form1.WebBrowserBerits.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserBerits.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Yahooligans" Then 'If activated web browser is Yahooligans
                TextBoxTitle.Text = Form1.WebBrowserYahooligans.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserYahooligans.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "KidsClick" Then 'If activated web browser is KidsClick
                TextBoxTitle.Text = Form1.WebBrowserKidsClick.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserKidsClick.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Dibdabdo" Then 'If activated web browser is Dibdabdo
                TextBoxTitle.Text = Form1.WebBrowserDibdabdo.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserDibdabdo.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Scirus" Then 'If activated web browser is Scirus
                TextBoxTitle.Text = Form1.WebBrowserScirus.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserScirus.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "BIOME" Then 'If activated web browser is BIOME
                TextBoxTitle.Text = Form1.WebBrowserBiome.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserBiome.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "EEVL" Then 'If activated web browser is EEVL
                TextBoxTitle.Text = Form1.WebBrowserEevl.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserEevl.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Humbul" Then 'If activated web browser is Humbul
                TextBoxTitle.Text = Form1.WebBrowserHumbul.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserHumbul.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "PSIgate" Then 'If activated web browser is PSIgate
                TextBoxTitle.Text = Form1.WebBrowserPsigate.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserPsigate.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "SOSIG" Then 'If activated web browser is SOSIG
                TextBoxTitle.Text = Form1.WebBrowserSosig.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserSosig.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Chefs" Then 'If activated web browser is Chefs
                TextBoxTitle.Text = Form1.WebBrowserChefs.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserChefs.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Epicurious" Then 'If activated web browser is Epicurious
                TextBoxTitle.Text = Form1.WebBrowserEpicurious.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserEpicurious.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
            If Form1.TabControl.SelectedTab.Text = "Food Network" Then 'If activated web browser is FoodNetwork
                TextBoxTitle.Text = Form1.WebBrowserFoodNetwork.DocumentTitle 'Get the web page's title
                TextBoxURL.Text = Form1.WebBrowserFoodNetwork.Document?.Url?.AbsoluteUri 'Get the web page's URL
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel writes nothing to the Favorites folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close() 'Close the Favorites form
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' If the file can't be written, the exception skips the Close below, so the dialog
            ' stays open and the user can change the title and try again.
            AddToFavorities(TextBoxTitle.Text, TextBoxURL.Text) 'Add the item to the Favorites list
            ' The form closes before the confirmation shows, so the message box never sits on top
            ' of this TopMost dialog.
            Me.Close() 'Close the Favorites form
            MessageBox.Show("Favorite has been added successfully.", "multiSearch", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) 'Display Ok message
        Catch ex As Exception 'If exception occur
            MsgBox(ex.Message) 'Display error message
        End Try
    End Sub

End Class
