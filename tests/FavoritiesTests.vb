''' <summary>
''' Drives the program's own default instances of Form1 and Favorities, as its menu does.
''' </summary>
Public Class FavoritiesTests
    Implements IDisposable

    ''' <summary>
    ''' The exact confirmation text; tests compare it with what ClickAndCloseMessage reads from the
    ''' message box.
    ''' </summary>
    Private Const Success As String = "Favorite has been added successfully."
    ''' <summary>
    ''' Paths of every temporary page and expected shortcut, registered as they are named so Dispose
    ''' deletes them whether or not a test wrote them.
    ''' </summary>
    Private ReadOnly Written As New List(Of String)

    Private ReadOnly Property Main As Form1
        Get
            ' Main and Dialog go through the My.Forms default instances, which hand out a fresh
            ' form once the previous one has been disposed.
            Return Global.multiSearch.My.MyProject.Forms.Form1
        End Get
    End Property

    Private ReadOnly Property Dialog As Favorities
        Get
            Return Global.multiSearch.My.MyProject.Forms.Favorities
        End Get
    End Property

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test starts with Form1 shown and the tabs
    ''' visible.
    ''' </summary>
    Public Sub New()
        Main.Show()
        ' Clicking, rather than setting Checked, runs the menu's own path, so CheckedChanged shows
        ' the TabControl.
        If Not Main.MultiwindowToolStripMenuItem.Checked Then Main.MultiwindowToolStripMenuItem.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the dialog keeps one test's open Favorities from leaking into the next.
        Dialog.Close()
        For Each Name As String In Written
            If File.Exists(Name) Then File.Delete(Name)
        Next
    End Sub

    ''' <summary>The file the program writes for a cleaned title, in its Favorites folder.</summary>
    Private Function Shortcut(ByVal SafeTitle As String) As String
        ' For example, Shortcut("News A_B") gives the Favorites folder & "\News A_B.url".
        Dim Name As String = Environment.GetFolderPath(Environment.SpecialFolder.Favorites) & "\" & SafeTitle & ".url"
        Written.Add(Name)
        Return Name
    End Function

    ''' <summary>
    ''' Clicks the button and closes the message box it shows; answers its text (Mono's message box
    ''' keeps it in msgbox_text), or Nothing when none showed.
    ''' </summary>
    Private Function ClickAndCloseMessage(ByVal Button As Button) As String
        Dim Shown As String = Nothing
        ' A WinForms timer ticks on the UI thread, so it still fires inside the message box's
        ' modal loop while PerformClick has not yet returned.
        Dim Watch As New Timer With {.Interval = 100}
        AddHandler Watch.Tick, Sub()
                                   For Each Open As Form In Application.OpenForms
                                       If Open.GetType().Name = "MessageBoxForm" Then
                                           ' The text is read before closing; closing the box ends
                                           ' the modal loop and lets PerformClick return.
                                           Shown = Open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open)
                                           Open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Watch.Start()
        Button.PerformClick()
        ' Shown stays Nothing if no message box appeared before the click returned.
        Watch.Dispose()
        Return Shown
    End Function

    <Fact>
    Public Sub StartShowsForm1WithTheEngineTabs()
        Dim App As Global.multiSearch.My.MyApplication = Global.multiSearch.My.MyProject.Application
        ' Calls the startup hook the application runs itself, which creates Form1 as the main
        ' form.
        App.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
        Assert.Same(Main, App.ApplicationContext.MainForm)
        Assert.Equal(20, Main.TabControl.TabPages.Count)
        Assert.Equal("AOL", Main.WebBrowserAOL.Parent.Text)
        Assert.Equal("http://search.aol.com/", Main.WebBrowserAOL.Url.AbsoluteUri)
    End Sub

    <Fact>
    Public Sub TabsHiddenOpensEmptyBoxes()
        ' The constructor left the menu checked, so this click unchecks it and hides the tabs.
        Main.MultiwindowToolStripMenuItem.PerformClick()
        Main.AddToFavoritesToolStripMenuItem.PerformClick()
        Assert.False(Main.TabControl.Visible)
        Assert.Equal("", Dialog.TextBoxTitle.Text)
        Assert.Equal("", Dialog.TextBoxURL.Text)
    End Sub

    <Fact>
    Public Sub TabsShownFillFromTheSelectedTab()
        Dim Pages As New Dictionary(Of WebBrowser, String) From {{Main.WebBrowserGoogle, "Search"}, {Main.WebBrowserFoodNetwork, "Recipes"}}
        ' Each test page is a local HTML file, e.g. "Search" becomes Search.html in the temp
        ' folder, whose title the engine reads.
        Dim Address = Function(Name As String) New Uri(Path.Combine(Path.GetTempPath(), Name & ".html"))
        For Each Page In Pages
            File.WriteAllText(Address(Page.Value).LocalPath, "<html><head><title>" & Page.Value & " page</title></head></html>")
            Written.Add(Address(Page.Value).LocalPath)
            Page.Key.Navigate(Address(Page.Value))
        Next
        For Each Page In Pages
            Main.TabControl.SelectedTab = Page.Key.Parent
            Main.AddToFavoritesToolStripMenuItem.PerformClick()
            Assert.Equal(Page.Value & " page", Dialog.TextBoxTitle.Text)
            Assert.Equal(Address(Page.Value).AbsoluteUri, Dialog.TextBoxURL.Text)
            ' Button1 closes the dialog, so the next pass opens a new one from the next selected
            ' tab.
            Dialog.Button1.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub TabStillLoadingOpensEmptyBoxes()
        ' Opening the dialog during Navigating means the tab has no page yet, so both boxes must
        ' come up empty.
        Dim OpenWhileLoading As WebBrowserNavigatingEventHandler = Sub() Main.AddToFavoritesToolStripMenuItem.PerformClick()
        AddHandler Main.WebBrowserGoogle.Navigating, OpenWhileLoading
        Main.TabControl.SelectedTab = Main.WebBrowserGoogle.Parent
        Main.WebBrowserGoogle.Navigate("http://www.google.com/")
        RemoveHandler Main.WebBrowserGoogle.Navigating, OpenWhileLoading
        Assert.True(Dialog.Visible)
        Assert.Equal("", Dialog.TextBoxTitle.Text)
        Assert.Equal("", Dialog.TextBoxURL.Text)
    End Sub

    <Fact>
    Public Sub AddWritesTheShortcutClosesAndConfirms()
        ' The expected name shows the title "News A/B" saved with its slash turned into an
        ' underscore.
        Dim Saved As String = Shortcut("News A_B")
        Main.AddToFavoritesToolStripMenuItem.PerformClick()
        Dim Shown As Favorities = Dialog
        Shown.TextBoxTitle.Text = "News A/B"
        Shown.TextBoxURL.Text = "http://news.example/a?b=1"
        Assert.Equal(Success, ClickAndCloseMessage(Shown.Button2))
        Assert.True(Shown.IsDisposed)
        ' Carriage returns are stripped so the check holds for either line ending.
        Assert.Equal("[InternetShortcut]" & vbLf & "URL=http://news.example/a?b=1" & vbLf, File.ReadAllText(Saved).Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub AddThatFailsShowsTheErrorAndStaysOpen()
        Main.AddToFavoritesToolStripMenuItem.PerformClick()
        ' A 300-character title makes the write fail, so an error message rather than Success is
        ' expected.
        Dialog.TextBoxTitle.Text = New String("x"c, 300)
        Dialog.TextBoxURL.Text = "http://news.example/"
        Dim Message As String = ClickAndCloseMessage(Dialog.Button2)
        Assert.False(String.IsNullOrEmpty(Message))
        Assert.NotEqual(Success, Message)
        Assert.True(Dialog.Visible)
        Assert.False(File.Exists(Shortcut(New String("x"c, 300))))
    End Sub

    <Fact>
    Public Sub CancelClosesAndWritesNothing()
        Main.AddToFavoritesToolStripMenuItem.PerformClick()
        ' The reference is kept because, once disposed, Dialog would answer a new form.
        Dim Shown As Favorities = Dialog
        Shown.TextBoxTitle.Text = "Cancelled"
        Shown.Button1.PerformClick()
        Assert.True(Shown.IsDisposed)
        Assert.False(File.Exists(Shortcut("Cancelled")))
    End Sub

End Class
