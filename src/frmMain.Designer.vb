<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSite = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStart = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBrowse = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.lvSites = New TinyWebServer.WebSiteListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chPort = New System.Windows.Forms.ColumnHeader
        Me.chPhysicalPath = New System.Windows.Forms.ColumnHeader
        Me.chVirtualPath = New System.Windows.Forms.ColumnHeader
        Me.ilSites = New System.Windows.Forms.ImageList(Me.components)
        Me.msMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuSite, Me.mnuHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(534, 24)
        Me.msMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Image = Global.TinyWebServer.My.Resources.Resources._new
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Text = "&New..."
        '
        'mnuExit
        '
        Me.mnuExit.Image = Global.TinyWebServer.My.Resources.Resources._exit
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuDelete, Me.mnuSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuCut
        '
        Me.mnuCut.Image = Global.TinyWebServer.My.Resources.Resources.cut
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCut.Text = "Cu&t"
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = Global.TinyWebServer.My.Resources.Resources.copy
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Text = "&Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Image = Global.TinyWebServer.My.Resources.Resources.paste
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.Text = "&Paste"
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = Global.TinyWebServer.My.Resources.Resources.clear
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuDelete.Text = "&Delete"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Image = Global.TinyWebServer.My.Resources.Resources.selectall
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSelectAll.Text = "Select &All"
        '
        'mnuSite
        '
        Me.mnuSite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProperties, Me.mnuStart, Me.mnuStop, Me.mnuBrowse})
        Me.mnuSite.Name = "mnuSite"
        Me.mnuSite.Text = "&Site"
        '
        'mnuProperties
        '
        Me.mnuProperties.Image = Global.TinyWebServer.My.Resources.Resources.properties1
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.Text = "P&roperties..."
        '
        'mnuStart
        '
        Me.mnuStart.Image = Global.TinyWebServer.My.Resources.Resources._start
        Me.mnuStart.Name = "mnuStart"
        Me.mnuStart.Text = "&Start"
        '
        'mnuStop
        '
        Me.mnuStop.Image = Global.TinyWebServer.My.Resources.Resources._stop
        Me.mnuStop.Name = "mnuStop"
        Me.mnuStop.Text = "S&top"
        '
        'mnuBrowse
        '
        Me.mnuBrowse.Image = Global.TinyWebServer.My.Resources.Resources.browse
        Me.mnuBrowse.Name = "mnuBrowse"
        Me.mnuBrowse.Text = "&Browse"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = Global.TinyWebServer.My.Resources.Resources.about
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About..."
        '
        'lvSites
        '
        Me.lvSites.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chPort, Me.chPhysicalPath, Me.chVirtualPath})
        Me.lvSites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSites.FullRowSelect = True
        Me.lvSites.HideSelection = False
        Me.lvSites.Location = New System.Drawing.Point(0, 24)
        Me.lvSites.MultiSelect = True
        Me.lvSites.Name = "lvSites"
        Me.lvSites.Size = New System.Drawing.Size(534, 238)
        Me.lvSites.SmallImageList = Me.ilSites
        Me.lvSites.TabIndex = 1
        Me.lvSites.UseCompatibleStateImageBehavior = False
        Me.lvSites.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 160
        '
        'chPort
        '
        Me.chPort.Text = "Port"
        Me.chPort.Width = 50
        '
        'chPhysicalPath
        '
        Me.chPhysicalPath.Text = "Physical Path"
        Me.chPhysicalPath.Width = 200
        '
        'chVirtualPath
        '
        Me.chVirtualPath.Text = "Virtual Path"
        Me.chVirtualPath.Width = 100
        '
        'ilSites
        '
        Me.ilSites.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSites.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilSites.Images.Add(Global.TinyWebServer.My.Resources.Resources._start)
        Me.ilSites.Images.Add(Global.TinyWebServer.My.Resources.Resources._stop)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 262)
        Me.Controls.Add(Me.lvSites)
        Me.Controls.Add(Me.msMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBrowse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvSites As TinyWebServer.WebSiteListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPhysicalPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chVirtualPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents ilSites As System.Windows.Forms.ImageList
End Class
