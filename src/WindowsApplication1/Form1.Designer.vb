Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.addressbox = New System.Windows.Forms.TextBox
        Me.searchbox = New System.Windows.Forms.TextBox
        Me.backbut = New System.Windows.Forms.Button
        Me.fowardBut = New System.Windows.Forms.Button
        Me.Homebut = New System.Windows.Forms.Button
        Me.stopbut = New System.Windows.Forms.Button
        Me.gobut = New System.Windows.Forms.Button
        Me.refreshbut = New System.Windows.Forms.Button
        Me.TabControl11 = New System.Windows.Forms.TabControl
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenLinkInNewTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenLinkInThisTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyImageLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseCurrentTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.newtabbut = New System.Windows.Forms.Button
        Me.searchbut = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbutton = New System.Windows.Forms.Label
        Me.SearchProvider = New System.Windows.Forms.ComboBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.btnFeeds = New System.Windows.Forms.ToolStripButton
        Me.btnHistory = New System.Windows.Forms.ToolStripButton
        Me.btnDocFav = New System.Windows.Forms.ToolStripButton
        Me.FavToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.FavPanel = New System.Windows.Forms.Panel
        Me.FavTreeView = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.AddTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteTabToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeCurrentPageHomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteTemporaryInternetFilesOnExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.GreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MaroonToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RainbowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BahamaBlueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PatriotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OfficeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FavToolStrip.SuspendLayout()
        Me.FavPanel.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'addressbox
        '
        Me.addressbox.Location = New System.Drawing.Point(174, 13)
        Me.addressbox.Name = "addressbox"
        Me.addressbox.Size = New System.Drawing.Size(623, 20)
        Me.addressbox.TabIndex = 0
        '
        'searchbox
        '
        Me.searchbox.Location = New System.Drawing.Point(933, 14)
        Me.searchbox.Name = "searchbox"
        Me.searchbox.Size = New System.Drawing.Size(101, 20)
        Me.searchbox.TabIndex = 1
        '
        'backbut
        '
        Me.backbut.BackColor = System.Drawing.Color.Transparent
        Me.backbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.backbut.Image = CType(resources.GetObject("backbut.Image"), System.Drawing.Image)
        Me.backbut.Location = New System.Drawing.Point(2, 1)
        Me.backbut.Name = "backbut"
        Me.backbut.Size = New System.Drawing.Size(40, 40)
        Me.backbut.TabIndex = 2
        Me.backbut.UseVisualStyleBackColor = False
        '
        'fowardBut
        '
        Me.fowardBut.BackColor = System.Drawing.Color.Transparent
        Me.fowardBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fowardBut.Image = CType(resources.GetObject("fowardBut.Image"), System.Drawing.Image)
        Me.fowardBut.Location = New System.Drawing.Point(44, 1)
        Me.fowardBut.Name = "fowardBut"
        Me.fowardBut.Size = New System.Drawing.Size(40, 40)
        Me.fowardBut.TabIndex = 3
        Me.fowardBut.UseVisualStyleBackColor = False
        '
        'Homebut
        '
        Me.Homebut.BackColor = System.Drawing.Color.Transparent
        Me.Homebut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Homebut.Image = CType(resources.GetObject("Homebut.Image"), System.Drawing.Image)
        Me.Homebut.Location = New System.Drawing.Point(128, 1)
        Me.Homebut.Name = "Homebut"
        Me.Homebut.Size = New System.Drawing.Size(40, 40)
        Me.Homebut.TabIndex = 4
        Me.Homebut.UseVisualStyleBackColor = False
        '
        'stopbut
        '
        Me.stopbut.BackColor = System.Drawing.Color.Transparent
        Me.stopbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.stopbut.Image = CType(resources.GetObject("stopbut.Image"), System.Drawing.Image)
        Me.stopbut.Location = New System.Drawing.Point(887, 1)
        Me.stopbut.Name = "stopbut"
        Me.stopbut.Size = New System.Drawing.Size(40, 40)
        Me.stopbut.TabIndex = 5
        Me.stopbut.UseVisualStyleBackColor = False
        '
        'gobut
        '
        Me.gobut.BackColor = System.Drawing.Color.Transparent
        Me.gobut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gobut.Image = CType(resources.GetObject("gobut.Image"), System.Drawing.Image)
        Me.gobut.Location = New System.Drawing.Point(803, 1)
        Me.gobut.Name = "gobut"
        Me.gobut.Size = New System.Drawing.Size(40, 40)
        Me.gobut.TabIndex = 6
        Me.gobut.UseVisualStyleBackColor = False
        '
        'refreshbut
        '
        Me.refreshbut.BackColor = System.Drawing.Color.Transparent
        Me.refreshbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.refreshbut.Image = CType(resources.GetObject("refreshbut.Image"), System.Drawing.Image)
        Me.refreshbut.Location = New System.Drawing.Point(845, 1)
        Me.refreshbut.Name = "refreshbut"
        Me.refreshbut.Size = New System.Drawing.Size(40, 40)
        Me.refreshbut.TabIndex = 7
        Me.refreshbut.UseVisualStyleBackColor = False
        '
        'TabControl11
        '
        Me.TabControl11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl11.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl11.CausesValidation = False
        Me.TabControl11.HotTrack = True
        Me.TabControl11.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.TabControl11.Location = New System.Drawing.Point(0, 0)
        Me.TabControl11.Multiline = True
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.SelectedIndex = 0
        Me.TabControl11.ShowToolTips = True
        Me.TabControl11.Size = New System.Drawing.Size(1195, 748)
        Me.TabControl11.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl11.TabIndex = 8
        Me.TabControl11.Tag = My.Resources.Resources.String1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinkToolStripMenuItem, Me.ImageToolStripMenuItem, Me.CloseCurrentTabToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(165, 70)
        '
        'LinkToolStripMenuItem
        '
        Me.LinkToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenLinkInNewTabToolStripMenuItem1, Me.OpenLinkInThisTabToolStripMenuItem1, Me.CopyLinkToolStripMenuItem, Me.PasteLinkToolStripMenuItem})
        Me.LinkToolStripMenuItem.Name = "LinkToolStripMenuItem"
        Me.LinkToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.LinkToolStripMenuItem.Text = "Link"
        '
        'OpenLinkInNewTabToolStripMenuItem1
        '
        Me.OpenLinkInNewTabToolStripMenuItem1.Name = "OpenLinkInNewTabToolStripMenuItem1"
        Me.OpenLinkInNewTabToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.OpenLinkInNewTabToolStripMenuItem1.Text = "Open link in new tab"
        '
        'OpenLinkInThisTabToolStripMenuItem1
        '
        Me.OpenLinkInThisTabToolStripMenuItem1.Name = "OpenLinkInThisTabToolStripMenuItem1"
        Me.OpenLinkInThisTabToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.OpenLinkInThisTabToolStripMenuItem1.Text = "Open link in this tab"
        '
        'CopyLinkToolStripMenuItem
        '
        Me.CopyLinkToolStripMenuItem.Name = "CopyLinkToolStripMenuItem"
        Me.CopyLinkToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CopyLinkToolStripMenuItem.Text = "Copy link"
        '
        'PasteLinkToolStripMenuItem
        '
        Me.PasteLinkToolStripMenuItem.Name = "PasteLinkToolStripMenuItem"
        Me.PasteLinkToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PasteLinkToolStripMenuItem.Text = "Paste Link"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveImageToolStripMenuItem1, Me.CopyImageLocationToolStripMenuItem, Me.ViewImageToolStripMenuItem})
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ImageToolStripMenuItem.Text = "Image"
        '
        'SaveImageToolStripMenuItem1
        '
        Me.SaveImageToolStripMenuItem1.Name = "SaveImageToolStripMenuItem1"
        Me.SaveImageToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.SaveImageToolStripMenuItem1.Text = "Save image"
        '
        'CopyImageLocationToolStripMenuItem
        '
        Me.CopyImageLocationToolStripMenuItem.Name = "CopyImageLocationToolStripMenuItem"
        Me.CopyImageLocationToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CopyImageLocationToolStripMenuItem.Text = "Copy image location"
        '
        'ViewImageToolStripMenuItem
        '
        Me.ViewImageToolStripMenuItem.Name = "ViewImageToolStripMenuItem"
        Me.ViewImageToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ViewImageToolStripMenuItem.Text = "View image"
        '
        'CloseCurrentTabToolStripMenuItem
        '
        Me.CloseCurrentTabToolStripMenuItem.Name = "CloseCurrentTabToolStripMenuItem"
        Me.CloseCurrentTabToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CloseCurrentTabToolStripMenuItem.Text = "Close current tab"
        '
        'newtabbut
        '
        Me.newtabbut.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newtabbut.Location = New System.Drawing.Point(86, 1)
        Me.newtabbut.Name = "newtabbut"
        Me.newtabbut.Size = New System.Drawing.Size(40, 40)
        Me.newtabbut.TabIndex = 9
        Me.newtabbut.Text = "New" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tab"
        Me.newtabbut.UseVisualStyleBackColor = True
        '
        'searchbut
        '
        Me.searchbut.BackColor = System.Drawing.Color.Transparent
        Me.searchbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.searchbut.Image = CType(resources.GetObject("searchbut.Image"), System.Drawing.Image)
        Me.searchbut.Location = New System.Drawing.Point(1120, 1)
        Me.searchbut.Name = "searchbut"
        Me.searchbut.Size = New System.Drawing.Size(43, 40)
        Me.searchbut.TabIndex = 10
        Me.searchbut.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.rbutton)
        Me.Panel1.Controls.Add(Me.SearchProvider)
        Me.Panel1.Controls.Add(Me.searchbut)
        Me.Panel1.Controls.Add(Me.newtabbut)
        Me.Panel1.Controls.Add(Me.backbut)
        Me.Panel1.Controls.Add(Me.fowardBut)
        Me.Panel1.Controls.Add(Me.searchbox)
        Me.Panel1.Controls.Add(Me.stopbut)
        Me.Panel1.Controls.Add(Me.Homebut)
        Me.Panel1.Controls.Add(Me.gobut)
        Me.Panel1.Controls.Add(Me.refreshbut)
        Me.Panel1.Controls.Add(Me.addressbox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 776)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1195, 44)
        Me.Panel1.TabIndex = 12
        '
        'rbutton
        '
        Me.rbutton.AutoSize = True
        Me.rbutton.Location = New System.Drawing.Point(162, 16)
        Me.rbutton.Name = "rbutton"
        Me.rbutton.Size = New System.Drawing.Size(0, 13)
        Me.rbutton.TabIndex = 12
        '
        'SearchProvider
        '
        Me.SearchProvider.FormattingEnabled = True
        Me.SearchProvider.Items.AddRange(New Object() {"Bing", "DogPile", "Google", "Yahoo", "YouTube"})
        Me.SearchProvider.Location = New System.Drawing.Point(1040, 13)
        Me.SearchProvider.Name = "SearchProvider"
        Me.SearchProvider.Size = New System.Drawing.Size(74, 21)
        Me.SearchProvider.TabIndex = 11
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(1142, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Checked = True
        Me.ToolStripButton1.CheckOnClick = True
        Me.ToolStripButton1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(58, 28)
        Me.ToolStripButton1.Text = "Favorites"
        '
        'btnFeeds
        '
        Me.btnFeeds.CheckOnClick = True
        Me.btnFeeds.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFeeds.Name = "btnFeeds"
        Me.btnFeeds.Size = New System.Drawing.Size(41, 28)
        Me.btnFeeds.Text = "Feeds"
        '
        'btnHistory
        '
        Me.btnHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(49, 28)
        Me.btnHistory.Text = "History"
        '
        'btnDocFav
        '
        Me.btnDocFav.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnDocFav.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDocFav.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDocFav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDocFav.Name = "btnDocFav"
        Me.btnDocFav.Size = New System.Drawing.Size(23, 28)
        Me.btnDocFav.Tag = "1"
        Me.btnDocFav.Text = "ToolStripButton4"
        '
        'FavToolStrip
        '
        Me.FavToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FavToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4})
        Me.FavToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.FavToolStrip.Name = "FavToolStrip"
        Me.FavToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.FavToolStrip.Size = New System.Drawing.Size(232, 31)
        Me.FavToolStrip.TabIndex = 18
        Me.FavToolStrip.Text = "ToolStrip1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.Delete16
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 28)
        Me.ToolStripButton3.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(96, 28)
        Me.ToolStripButton2.Text = "Delete Folder"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.favDock
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(30, 28)
        Me.ToolStripButton4.Text = "Hide"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'FavPanel
        '
        Me.FavPanel.Controls.Add(Me.FavTreeView)
        Me.FavPanel.Controls.Add(Me.FavToolStrip)
        Me.FavPanel.Location = New System.Drawing.Point(0, 24)
        Me.FavPanel.Name = "FavPanel"
        Me.FavPanel.Size = New System.Drawing.Size(232, 374)
        Me.FavPanel.TabIndex = 19
        '
        'FavTreeView
        '
        Me.FavTreeView.ImageIndex = 0
        Me.FavTreeView.ImageList = Me.ImageList1
        Me.FavTreeView.Location = New System.Drawing.Point(3, 28)
        Me.FavTreeView.Name = "FavTreeView"
        Me.FavTreeView.SelectedImageIndex = 2
        Me.FavTreeView.ShowLines = False
        Me.FavTreeView.Size = New System.Drawing.Size(226, 343)
        Me.FavTreeView.TabIndex = 19
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder.png")
        Me.ImageList1.Images.SetKeyName(1, "application.png")
        Me.ImageList1.Images.SetKeyName(2, "next.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 751)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1195, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.Star
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(74, 22)
        Me.ToolStripButton5.Text = "Favorites"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.addfav
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripButton6.Text = "Add Favorite"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTabToolStripMenuItem1, Me.DeleteTabToolStripMenuItem2})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(83, 22)
        Me.ToolStripDropDownButton1.Text = "Tab Control"
        '
        'AddTabToolStripMenuItem1
        '
        Me.AddTabToolStripMenuItem1.Name = "AddTabToolStripMenuItem1"
        Me.AddTabToolStripMenuItem1.Size = New System.Drawing.Size(130, 22)
        Me.AddTabToolStripMenuItem1.Text = "Add Tab"
        '
        'DeleteTabToolStripMenuItem2
        '
        Me.DeleteTabToolStripMenuItem2.Name = "DeleteTabToolStripMenuItem2"
        Me.DeleteTabToolStripMenuItem2.Size = New System.Drawing.Size(130, 22)
        Me.DeleteTabToolStripMenuItem2.Text = "Delete Tab"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomToolStripMenuItem, Me.MakeCurrentPageHomePageToolStripMenuItem, Me.DeleteTemporaryInternetFilesOnExitToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripDropDownButton2.Text = "Tools"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.CustomToolStripMenuItem1})
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.ZoomToolStripMenuItem.Text = "Zoom"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem8.Text = "50"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem9.Text = "75"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem10.Text = "100"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem11.Text = "125"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem12.Text = "150"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripMenuItem13.Text = "200"
        '
        'CustomToolStripMenuItem1
        '
        Me.CustomToolStripMenuItem1.Name = "CustomToolStripMenuItem1"
        Me.CustomToolStripMenuItem1.Size = New System.Drawing.Size(116, 22)
        Me.CustomToolStripMenuItem1.Text = "Custom"
        '
        'MakeCurrentPageHomePageToolStripMenuItem
        '
        Me.MakeCurrentPageHomePageToolStripMenuItem.Name = "MakeCurrentPageHomePageToolStripMenuItem"
        Me.MakeCurrentPageHomePageToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.MakeCurrentPageHomePageToolStripMenuItem.Text = "Make current page my HomePage"
        '
        'DeleteTemporaryInternetFilesOnExitToolStripMenuItem
        '
        Me.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.CheckOnClick = True
        Me.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Name = "DeleteTemporaryInternetFilesOnExitToolStripMenuItem"
        Me.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.DeleteTemporaryInternetFilesOnExitToolStripMenuItem.Text = "Delete Temporary Internet files on exit"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GreenToolStripMenuItem1, Me.MaroonToolStripMenuItem1, Me.RainbowToolStripMenuItem1, Me.BahamaBlueToolStripMenuItem1, Me.PatriotToolStripMenuItem, Me.OfficeToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripDropDownButton3.Text = "Themes"
        '
        'GreenToolStripMenuItem1
        '
        Me.GreenToolStripMenuItem1.BackgroundImage = CType(resources.GetObject("GreenToolStripMenuItem1.BackgroundImage"), System.Drawing.Image)
        Me.GreenToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.GreenToolStripMenuItem1.Name = "GreenToolStripMenuItem1"
        Me.GreenToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.GreenToolStripMenuItem1.Text = "Green"
        '
        'MaroonToolStripMenuItem1
        '
        Me.MaroonToolStripMenuItem1.BackgroundImage = CType(resources.GetObject("MaroonToolStripMenuItem1.BackgroundImage"), System.Drawing.Image)
        Me.MaroonToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.MaroonToolStripMenuItem1.Name = "MaroonToolStripMenuItem1"
        Me.MaroonToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.MaroonToolStripMenuItem1.Text = "Maroon"
        '
        'RainbowToolStripMenuItem1
        '
        Me.RainbowToolStripMenuItem1.BackgroundImage = CType(resources.GetObject("RainbowToolStripMenuItem1.BackgroundImage"), System.Drawing.Image)
        Me.RainbowToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.RainbowToolStripMenuItem1.Name = "RainbowToolStripMenuItem1"
        Me.RainbowToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.RainbowToolStripMenuItem1.Text = "Rainbow"
        '
        'BahamaBlueToolStripMenuItem1
        '
        Me.BahamaBlueToolStripMenuItem1.BackgroundImage = CType(resources.GetObject("BahamaBlueToolStripMenuItem1.BackgroundImage"), System.Drawing.Image)
        Me.BahamaBlueToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.BahamaBlueToolStripMenuItem1.Name = "BahamaBlueToolStripMenuItem1"
        Me.BahamaBlueToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.BahamaBlueToolStripMenuItem1.Text = "Bahama Blue "
        '
        'PatriotToolStripMenuItem
        '
        Me.PatriotToolStripMenuItem.BackgroundImage = CType(resources.GetObject("PatriotToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.PatriotToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.PatriotToolStripMenuItem.Name = "PatriotToolStripMenuItem"
        Me.PatriotToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PatriotToolStripMenuItem.Text = "Black n Blue"
        '
        'OfficeToolStripMenuItem
        '
        Me.OfficeToolStripMenuItem.BackgroundImage = CType(resources.GetObject("OfficeToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.OfficeToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.OfficeToolStripMenuItem.Name = "OfficeToolStripMenuItem"
        Me.OfficeToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.OfficeToolStripMenuItem.Text = "Office"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(1195, 820)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.FavPanel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl11)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "PELVAVIO BeltaNix Web Browser"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FavToolStrip.ResumeLayout(False)
        Me.FavToolStrip.PerformLayout()
        Me.FavPanel.ResumeLayout(False)
        Me.FavPanel.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents addressbox As System.Windows.Forms.TextBox
    Friend WithEvents searchbox As System.Windows.Forms.TextBox
    Friend WithEvents backbut As System.Windows.Forms.Button
    Friend WithEvents fowardBut As System.Windows.Forms.Button
    Friend WithEvents Homebut As System.Windows.Forms.Button
    Friend WithEvents stopbut As System.Windows.Forms.Button
    Friend WithEvents gobut As System.Windows.Forms.Button
    Friend WithEvents refreshbut As System.Windows.Forms.Button
    Friend WithEvents TabControl11 As System.Windows.Forms.TabControl
    Friend WithEvents newtabbut As System.Windows.Forms.Button
    Friend WithEvents searchbut As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SearchProvider As System.Windows.Forms.ComboBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents rbutton As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFeeds As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDocFav As System.Windows.Forms.ToolStripButton
    Friend WithEvents FavToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FavPanel As System.Windows.Forms.Panel
    Friend WithEvents FavTreeView As System.Windows.Forms.TreeView
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddTabToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteTabToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaroonToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RainbowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BahamaBlueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatriotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MakeCurrentPageHomePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DeleteTemporaryInternetFilesOnExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfficeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenLinkInNewTabToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenLinkInThisTabToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveImageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyImageLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseCurrentTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
