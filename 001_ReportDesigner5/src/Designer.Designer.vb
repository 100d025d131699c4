<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Designer
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.fileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.openToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pageSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.printPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.printToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.undoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.addGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.columnOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.button11 = New System.Windows.Forms.Button()
        Me.button12 = New System.Windows.Forms.Button()
        Me.button13 = New System.Windows.Forms.Button()
        Me.button14 = New System.Windows.Forms.Button()
        Me.button15 = New System.Windows.Forms.Button()
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.fillDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me.backColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.altBackColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bordersDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.boardPanel = New System.Windows.Forms.Panel()
        Me.hRuler = New System.Windows.Forms.Panel()
        Me.DrawBoard = New ReportDesigner5.DrawingBoard()
        Me.splitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.reportTree = New System.Windows.Forms.TreeView()
        Me.propertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.menuStrip1.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        Me.boardPanel.SuspendLayout()
        Me.splitContainer2.Panel1.SuspendLayout()
        Me.splitContainer2.Panel2.SuspendLayout()
        Me.splitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileToolStripMenuItem, Me.editToolStripMenuItem})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.menuStrip1.TabIndex = 0
        '
        'fileToolStripMenuItem
        '
        Me.fileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newToolStripMenuItem, Me.openToolStripMenuItem, Me.saveToolStripMenuItem, Me.saveAsToolStripMenuItem, Me.pageSetupToolStripMenuItem, Me.printPreviewToolStripMenuItem, Me.printToolStripMenuItem, Me.exitToolStripMenuItem})
        Me.fileToolStripMenuItem.Name = "fileToolStripMenuItem"
        Me.fileToolStripMenuItem.Text = "&File"
        Me.newToolStripMenuItem.Name = "newToolStripMenuItem"
        Me.newToolStripMenuItem.Text = "&New"
        Me.openToolStripMenuItem.Name = "openToolStripMenuItem"
        Me.openToolStripMenuItem.Text = "&Open..."
        Me.saveToolStripMenuItem.Name = "saveToolStripMenuItem"
        Me.saveToolStripMenuItem.Text = "&Save"
        Me.saveAsToolStripMenuItem.Name = "saveAsToolStripMenuItem"
        Me.saveAsToolStripMenuItem.Text = "Save &As..."
        Me.pageSetupToolStripMenuItem.Name = "pageSetupToolStripMenuItem"
        Me.pageSetupToolStripMenuItem.Text = "Page Set&up..."
        Me.printPreviewToolStripMenuItem.Name = "printPreviewToolStripMenuItem"
        Me.printPreviewToolStripMenuItem.Text = "Print Pre&view"
        Me.printToolStripMenuItem.Name = "printToolStripMenuItem"
        Me.printToolStripMenuItem.Text = "&Print"
        Me.exitToolStripMenuItem.Name = "exitToolStripMenuItem"
        Me.exitToolStripMenuItem.Text = "E&xit"
        '
        'editToolStripMenuItem
        '
        Me.editToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undoToolStripMenuItem, Me.deleteToolStripMenuItem, Me.addGroupToolStripMenuItem, Me.columnOrderToolStripMenuItem})
        Me.editToolStripMenuItem.Name = "editToolStripMenuItem"
        Me.editToolStripMenuItem.Text = "&Edit"
        Me.undoToolStripMenuItem.Name = "undoToolStripMenuItem"
        Me.undoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.undoToolStripMenuItem.Text = "&Undo"
        Me.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem"
        Me.deleteToolStripMenuItem.Text = "&Delete Shape"
        Me.addGroupToolStripMenuItem.Name = "addGroupToolStripMenuItem"
        Me.addGroupToolStripMenuItem.Text = "Add &Group"
        Me.columnOrderToolStripMenuItem.Name = "columnOrderToolStripMenuItem"
        Me.columnOrderToolStripMenuItem.Text = "&Column Order..."
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.button15)
        Me.panel1.Controls.Add(Me.button14)
        Me.panel1.Controls.Add(Me.button13)
        Me.panel1.Controls.Add(Me.button12)
        Me.panel1.Controls.Add(Me.button11)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel1.Location = New System.Drawing.Point(0, 24)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(1000, 32)
        Me.panel1.TabIndex = 1
        Me.button11.Location = New System.Drawing.Point(3, 3)
        Me.button11.Name = "button11"
        Me.button11.Size = New System.Drawing.Size(75, 26)
        Me.button11.TabIndex = 0
        Me.button11.Text = "New"
        Me.button12.Location = New System.Drawing.Point(81, 3)
        Me.button12.Name = "button12"
        Me.button12.Size = New System.Drawing.Size(75, 26)
        Me.button12.TabIndex = 1
        Me.button12.Text = "Open"
        Me.button13.Location = New System.Drawing.Point(159, 3)
        Me.button13.Name = "button13"
        Me.button13.Size = New System.Drawing.Size(75, 26)
        Me.button13.TabIndex = 2
        Me.button13.Text = "Save"
        Me.button14.Location = New System.Drawing.Point(237, 3)
        Me.button14.Name = "button14"
        Me.button14.Size = New System.Drawing.Size(75, 26)
        Me.button14.TabIndex = 3
        Me.button14.Text = "Undo"
        Me.button15.Location = New System.Drawing.Point(315, 3)
        Me.button15.Name = "button15"
        Me.button15.Size = New System.Drawing.Size(75, 26)
        Me.button15.TabIndex = 4
        Me.button15.Text = "Preview"
        '
        'toolStrip1 (the shape buttons are added by AddShapeTools)
        '
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fillDropDown, Me.bordersDropDown})
        Me.toolStrip1.Location = New System.Drawing.Point(0, 56)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.toolStrip1.TabIndex = 2
        Me.fillDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.backColorToolStripMenuItem, Me.altBackColorToolStripMenuItem})
        Me.fillDropDown.Name = "fillDropDown"
        Me.fillDropDown.Text = "Fill"
        Me.backColorToolStripMenuItem.Name = "backColorToolStripMenuItem"
        Me.backColorToolStripMenuItem.Text = "Back Colour..."
        Me.altBackColorToolStripMenuItem.Name = "altBackColorToolStripMenuItem"
        Me.altBackColorToolStripMenuItem.Text = "Alternate Back Colour..."
        Me.bordersDropDown.Name = "bordersDropDown"
        Me.bordersDropDown.Text = "Borders"
        '
        'splitContainer1
        '
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Location = New System.Drawing.Point(0, 81)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Panel1.Controls.Add(Me.boardPanel)
        Me.splitContainer1.Panel2.Controls.Add(Me.splitContainer2)
        Me.splitContainer1.Size = New System.Drawing.Size(1000, 619)
        Me.splitContainer1.SplitterDistance = 700
        Me.splitContainer1.TabIndex = 3
        '
        'boardPanel
        '
        Me.boardPanel.AutoScroll = True
        Me.boardPanel.BackColor = System.Drawing.Color.DarkGray
        Me.boardPanel.Controls.Add(Me.hRuler)
        Me.boardPanel.Controls.Add(Me.DrawBoard)
        Me.boardPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boardPanel.Name = "boardPanel"
        Me.boardPanel.TabIndex = 0
        Me.hRuler.BackColor = System.Drawing.Color.White
        Me.hRuler.Location = New System.Drawing.Point(10, 4)
        Me.hRuler.Name = "hRuler"
        Me.hRuler.Size = New System.Drawing.Size(747, 18)
        Me.hRuler.TabIndex = 0
        Me.DrawBoard.BackColor = System.Drawing.Color.White
        Me.DrawBoard.Location = New System.Drawing.Point(10, 24)
        Me.DrawBoard.Name = "DrawBoard"
        Me.DrawBoard.Size = New System.Drawing.Size(747, 400)
        Me.DrawBoard.TabIndex = 1
        '
        'splitContainer2
        '
        Me.splitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer2.Name = "splitContainer2"
        Me.splitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.splitContainer2.Panel1.Controls.Add(Me.reportTree)
        Me.splitContainer2.Panel2.Controls.Add(Me.propertyGrid1)
        Me.splitContainer2.SplitterDistance = 220
        Me.splitContainer2.TabIndex = 0
        Me.reportTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reportTree.HideSelection = False
        Me.reportTree.Name = "reportTree"
        Me.reportTree.TabIndex = 0
        Me.propertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propertyGrid1.Name = "propertyGrid1"
        Me.propertyGrid1.TabIndex = 0
        '
        'Designer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.splitContainer1)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.menuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.menuStrip1
        Me.Name = "Designer"
        Me.Text = "Report Designer"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel2.ResumeLayout(False)
        Me.splitContainer1.ResumeLayout(False)
        Me.boardPanel.ResumeLayout(False)
        Me.splitContainer2.Panel1.ResumeLayout(False)
        Me.splitContainer2.Panel2.ResumeLayout(False)
        Me.splitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents saveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pageSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents printPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents printToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents undoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents columnOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Public WithEvents button11 As System.Windows.Forms.Button
    Friend WithEvents button12 As System.Windows.Forms.Button
    Public WithEvents button13 As System.Windows.Forms.Button
    Friend WithEvents button14 As System.Windows.Forms.Button
    Friend WithEvents button15 As System.Windows.Forms.Button
    Friend WithEvents toolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents fillDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents backColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents altBackColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bordersDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents boardPanel As System.Windows.Forms.Panel
    Friend WithEvents hRuler As System.Windows.Forms.Panel
    Public WithEvents DrawBoard As ReportDesigner5.DrawingBoard
    Friend WithEvents splitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents reportTree As System.Windows.Forms.TreeView
    Friend WithEvents propertyGrid1 As System.Windows.Forms.PropertyGrid
End Class
