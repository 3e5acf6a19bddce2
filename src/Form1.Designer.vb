<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FavoritesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Favorites")
        Me.AddToFavoritesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Add to Favorites...")
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("View")
        Me.MultiwindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Multiwindow")
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.FavoritesToolStripMenuItem.DropDownItems.Add(Me.AddToFavoritesToolStripMenuItem)
        Me.MultiwindowToolStripMenuItem.Checked = True
        Me.MultiwindowToolStripMenuItem.CheckOnClick = True
        Me.ViewToolStripMenuItem.DropDownItems.Add(Me.MultiwindowToolStripMenuItem)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FavoritesToolStripMenuItem, Me.ViewToolStripMenuItem})
        '
        'TabControl
        '
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserAllTheWeb = AddTab("AllTheWeb", "http://www.alltheweb.com/")
        Me.WebBrowserAltavista = AddTab("Altavista", "http://www.altavista.com/")
        Me.WebBrowserAOL = AddTab("AOL", "http://search.aol.com/")
        Me.WebBrowserGoogle = AddTab("Google", "http://www.google.com/")
        Me.WebBrowserLycos = AddTab("Lycos", "http://www.lycos.com/")
        Me.WebBrowserMSN = AddTab("MSN", "http://search.msn.com/")
        Me.WebBrowserAskJeevesKids = AddTab("Ask Jeeves for Kids", "http://www.ajkids.com/")
        Me.WebBrowserBerits = AddTab("Berit's Best Sites", "http://www.beritsbest.com/")
        Me.WebBrowserYahooligans = AddTab("Yahooligans", "http://www.yahooligans.com/")
        Me.WebBrowserKidsClick = AddTab("KidsClick", "http://www.kidsclick.org/")
        Me.WebBrowserDibdabdo = AddTab("Dibdabdo", "http://www.dibdabdoo.com/")
        Me.WebBrowserScirus = AddTab("Scirus", "http://www.scirus.com/")
        Me.WebBrowserBiome = AddTab("BIOME", "http://biome.ac.uk/")
        Me.WebBrowserEevl = AddTab("EEVL", "http://www.eevl.ac.uk/")
        Me.WebBrowserHumbul = AddTab("Humbul", "http://www.humbul.ac.uk/")
        Me.WebBrowserPsigate = AddTab("PSIgate", "http://www.psigate.ac.uk/")
        Me.WebBrowserSosig = AddTab("SOSIG", "http://www.sosig.ac.uk/")
        Me.WebBrowserChefs = AddTab("Chefs", "http://www.chefs.com/")
        Me.WebBrowserEpicurious = AddTab("Epicurious", "http://www.epicurious.com/")
        Me.WebBrowserFoodNetwork = AddTab("Food Network", "http://www.foodnetwork.com/")
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "multiSearch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FavoritesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToFavoritesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultiwindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents WebBrowserAllTheWeb, WebBrowserAltavista, WebBrowserAOL, WebBrowserGoogle, WebBrowserLycos, WebBrowserMSN As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserAskJeevesKids, WebBrowserBerits, WebBrowserYahooligans, WebBrowserKidsClick, WebBrowserDibdabdo As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserScirus, WebBrowserBiome, WebBrowserEevl, WebBrowserHumbul, WebBrowserPsigate, WebBrowserSosig As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserChefs, WebBrowserEpicurious, WebBrowserFoodNetwork As System.Windows.Forms.WebBrowser
End Class
