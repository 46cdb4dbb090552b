<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Save_Restore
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Save_Restore))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetListFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveListToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCurrentListFilenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RADECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddUsingMountsCurrentRADECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddUsingRADECNameTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditSelectedEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateSelectedEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateSelectedEntryWithCurrentRADECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveSelectedEntrysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllEntriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearListFilenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetRADECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GotoRADECToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBoxSR = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GotoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonAddAP = New System.Windows.Forms.Button()
        Me.LabelKeys = New System.Windows.Forms.Label()
        Me.CheckBoxJD = New System.Windows.Forms.CheckBox()
        Me.LabelKeyboard = New System.Windows.Forms.Label()
        Me.TextBoxRA = New System.Windows.Forms.MaskedTextBox()
        Me.TextBoxDEC = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBoxMselect = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.CheckBoxKeypad = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.RADECToolStripMenuItem, Me.GetRADECToolStripMenuItem, Me.UpdateSelectedMenuItem, Me.GotoRADECToolStripMenuItem, Me.StopToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(437, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetListFromFileToolStripMenuItem, Me.SaveListToFileToolStripMenuItem, Me.ToolStripSeparator1, Me.EditFileToolStripMenuItem, Me.ShowCurrentListFilenameToolStripMenuItem})
        Me.SaveToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.SaveToolStripMenuItem.Text = "File"
        '
        'GetListFromFileToolStripMenuItem
        '
        Me.GetListFromFileToolStripMenuItem.Name = "GetListFromFileToolStripMenuItem"
        Me.GetListFromFileToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.GetListFromFileToolStripMenuItem.Text = "Get list from file..."
        '
        'SaveListToFileToolStripMenuItem
        '
        Me.SaveListToFileToolStripMenuItem.Name = "SaveListToFileToolStripMenuItem"
        Me.SaveListToFileToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SaveListToFileToolStripMenuItem.Text = "Save list to file..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(234, 6)
        '
        'EditFileToolStripMenuItem
        '
        Me.EditFileToolStripMenuItem.Name = "EditFileToolStripMenuItem"
        Me.EditFileToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.EditFileToolStripMenuItem.Text = "Edit current list file..."
        '
        'ShowCurrentListFilenameToolStripMenuItem
        '
        Me.ShowCurrentListFilenameToolStripMenuItem.Name = "ShowCurrentListFilenameToolStripMenuItem"
        Me.ShowCurrentListFilenameToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ShowCurrentListFilenameToolStripMenuItem.Text = "Show current list filename"
        '
        'RADECToolStripMenuItem
        '
        Me.RADECToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddUsingMountsCurrentRADECToolStripMenuItem, Me.AddUsingRADECNameTextToolStripMenuItem, Me.ToolStripSeparator5, Me.EditSelectedEntryToolStripMenuItem, Me.UpdateSelectedEntryToolStripMenuItem, Me.UpdateSelectedEntryWithCurrentRADECToolStripMenuItem, Me.ToolStripSeparator4, Me.RemoveSelectedEntrysToolStripMenuItem, Me.RemoveAllEntriesToolStripMenuItem, Me.ToolStripSeparator6, Me.ClearListFilenameToolStripMenuItem})
        Me.RADECToolStripMenuItem.Name = "RADECToolStripMenuItem"
        Me.RADECToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.RADECToolStripMenuItem.Text = "Control"
        '
        'AddUsingMountsCurrentRADECToolStripMenuItem
        '
        Me.AddUsingMountsCurrentRADECToolStripMenuItem.Name = "AddUsingMountsCurrentRADECToolStripMenuItem"
        Me.AddUsingMountsCurrentRADECToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.AddUsingMountsCurrentRADECToolStripMenuItem.Text = "Add using mount's current position"
        '
        'AddUsingRADECNameTextToolStripMenuItem
        '
        Me.AddUsingRADECNameTextToolStripMenuItem.Name = "AddUsingRADECNameTextToolStripMenuItem"
        Me.AddUsingRADECNameTextToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.AddUsingRADECNameTextToolStripMenuItem.Text = "Add using RA, DEC && Name text"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(342, 6)
        '
        'EditSelectedEntryToolStripMenuItem
        '
        Me.EditSelectedEntryToolStripMenuItem.Name = "EditSelectedEntryToolStripMenuItem"
        Me.EditSelectedEntryToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.EditSelectedEntryToolStripMenuItem.Text = "Edit selected entry"
        '
        'UpdateSelectedEntryToolStripMenuItem
        '
        Me.UpdateSelectedEntryToolStripMenuItem.Name = "UpdateSelectedEntryToolStripMenuItem"
        Me.UpdateSelectedEntryToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.UpdateSelectedEntryToolStripMenuItem.Text = "Replace selected entry using text data"
        '
        'UpdateSelectedEntryWithCurrentRADECToolStripMenuItem
        '
        Me.UpdateSelectedEntryWithCurrentRADECToolStripMenuItem.Name = "UpdateSelectedEntryWithCurrentRADECToolStripMenuItem"
        Me.UpdateSelectedEntryWithCurrentRADECToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.UpdateSelectedEntryWithCurrentRADECToolStripMenuItem.Text = "Update selected entry with current RA/DEC"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(342, 6)
        '
        'RemoveSelectedEntrysToolStripMenuItem
        '
        Me.RemoveSelectedEntrysToolStripMenuItem.Name = "RemoveSelectedEntrysToolStripMenuItem"
        Me.RemoveSelectedEntrysToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.RemoveSelectedEntrysToolStripMenuItem.Text = "Remove selected entries"
        '
        'RemoveAllEntriesToolStripMenuItem
        '
        Me.RemoveAllEntriesToolStripMenuItem.Name = "RemoveAllEntriesToolStripMenuItem"
        Me.RemoveAllEntriesToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.RemoveAllEntriesToolStripMenuItem.Text = "Remove all entries"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(342, 6)
        '
        'ClearListFilenameToolStripMenuItem
        '
        Me.ClearListFilenameToolStripMenuItem.Name = "ClearListFilenameToolStripMenuItem"
        Me.ClearListFilenameToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.ClearListFilenameToolStripMenuItem.Text = "Clear list filename"
        '
        'GetRADECToolStripMenuItem
        '
        Me.GetRADECToolStripMenuItem.Name = "GetRADECToolStripMenuItem"
        Me.GetRADECToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.GetRADECToolStripMenuItem.Text = "Get RA/DEC"
        '
        'UpdateSelectedMenuItem
        '
        Me.UpdateSelectedMenuItem.Name = "UpdateSelectedMenuItem"
        Me.UpdateSelectedMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.UpdateSelectedMenuItem.Text = "Update"
        Me.UpdateSelectedMenuItem.ToolTipText = "Get RA/DEC from mount and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "update selected entry"
        '
        'GotoRADECToolStripMenuItem
        '
        Me.GotoRADECToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GotoRADECToolStripMenuItem.Name = "GotoRADECToolStripMenuItem"
        Me.GotoRADECToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.GotoRADECToolStripMenuItem.Text = "Goto"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseToolStripMenuItem.Margin = New System.Windows.Forms.Padding(12, 0, 0, 0)
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ListBoxSR
        '
        Me.ListBoxSR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxSR.BackColor = System.Drawing.SystemColors.Control
        Me.ListBoxSR.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBoxSR.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxSR.FormattingEnabled = True
        Me.ListBoxSR.ItemHeight = 16
        Me.ListBoxSR.Location = New System.Drawing.Point(12, 100)
        Me.ListBoxSR.Name = "ListBoxSR"
        Me.ListBoxSR.Size = New System.Drawing.Size(413, 132)
        Me.ListBoxSR.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GotoToolStripMenuItem, Me.ToolStripSeparator2, Me.AddToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.EditToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.UpdateToolStripMenuItem1, Me.ToolStripSeparator3, Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(116, 170)
        '
        'GotoToolStripMenuItem
        '
        Me.GotoToolStripMenuItem.Name = "GotoToolStripMenuItem"
        Me.GotoToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.GotoToolStripMenuItem.Text = "Goto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(112, 6)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.AddToolStripMenuItem.Text = "Add AP"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.RemoveToolStripMenuItem.Text = "Delete"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.UpdateToolStripMenuItem.Text = "Replace"
        '
        'UpdateToolStripMenuItem1
        '
        Me.UpdateToolStripMenuItem1.Name = "UpdateToolStripMenuItem1"
        Me.UpdateToolStripMenuItem1.Size = New System.Drawing.Size(115, 22)
        Me.UpdateToolStripMenuItem1.Text = "Update"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(112, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'TextBoxName
        '
        Me.TextBoxName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxName.Location = New System.Drawing.Point(201, 29)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(159, 23)
        Me.TextBoxName.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(46, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "RA"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(129, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "DEC"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(225, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Name"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Title = "AP Mini RA/DEC List"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "AP Mini RA/DEC List"
        '
        'LabelStatus
        '
        Me.LabelStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(12, 262)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(48, 13)
        Me.LabelStatus.TabIndex = 8
        Me.LabelStatus.Text = "Status"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdd.Location = New System.Drawing.Point(366, 29)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(59, 23)
        Me.ButtonAdd.TabIndex = 5
        Me.ButtonAdd.Text = "Add Txt"
        Me.ToolTip1.SetToolTip(Me.ButtonAdd, "Add text to left" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as new entry")
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonAddAP
        '
        Me.ButtonAddAP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddAP.Location = New System.Drawing.Point(366, 55)
        Me.ButtonAddAP.Name = "ButtonAddAP"
        Me.ButtonAddAP.Size = New System.Drawing.Size(59, 23)
        Me.ButtonAddAP.TabIndex = 4
        Me.ButtonAddAP.Text = "Add AP"
        Me.ToolTip1.SetToolTip(Me.ButtonAddAP, "AP mount RA/DEC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as new entry")
        Me.ButtonAddAP.UseVisualStyleBackColor = True
        '
        'LabelKeys
        '
        Me.LabelKeys.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKeys.AutoSize = True
        Me.LabelKeys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelKeys.Location = New System.Drawing.Point(235, 147)
        Me.LabelKeys.Name = "LabelKeys"
        Me.LabelKeys.Size = New System.Drawing.Size(187, 80)
        Me.LabelKeys.TabIndex = 10
        Me.LabelKeys.Text = "Goto number entry=1 to 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Goto selected entry=Enter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Next entr" & _
            "y=+, Prev. entry=-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Update=Esc,  Stop=Other keys" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "North=UIOP,  South=NM," & _
            ".,  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "East=KL;,  West=GHJ "
        Me.ToolTip1.SetToolTip(Me.LabelKeys, "Shortcut keys for selected entry navigation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and mount movement, see help pd" & _
                "f for more info." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click to hide.")
        Me.LabelKeys.Visible = False
        '
        'CheckBoxJD
        '
        Me.CheckBoxJD.AutoSize = True
        Me.CheckBoxJD.Location = New System.Drawing.Point(15, 77)
        Me.CheckBoxJD.Name = "CheckBoxJD"
        Me.CheckBoxJD.Size = New System.Drawing.Size(140, 17)
        Me.CheckBoxJD.TabIndex = 11
        Me.CheckBoxJD.Text = "J2000 to Current JD"
        Me.ToolTip1.SetToolTip(Me.CheckBoxJD, "Convert RA/DEC from J2000 epoch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to current day's JD epoch for Ad" & _
                "d & Update")
        Me.CheckBoxJD.UseVisualStyleBackColor = True
        '
        'LabelKeyboard
        '
        Me.LabelKeyboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKeyboard.AutoSize = True
        Me.LabelKeyboard.Location = New System.Drawing.Point(363, 238)
        Me.LabelKeyboard.Name = "LabelKeyboard"
        Me.LabelKeyboard.Size = New System.Drawing.Size(62, 13)
        Me.LabelKeyboard.TabIndex = 13
        Me.LabelKeyboard.Text = "Keyboard"
        Me.ToolTip1.SetToolTip(Me.LabelKeyboard, "Click to show keyboard help")
        '
        'TextBoxRA
        '
        Me.TextBoxRA.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRA.Location = New System.Drawing.Point(15, 29)
        Me.TextBoxRA.Mask = "00:00:00.0"
        Me.TextBoxRA.Name = "TextBoxRA"
        Me.TextBoxRA.Size = New System.Drawing.Size(87, 23)
        Me.TextBoxRA.TabIndex = 1
        '
        'TextBoxDEC
        '
        Me.TextBoxDEC.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDEC.Location = New System.Drawing.Point(108, 29)
        Me.TextBoxDEC.Mask = "#00*00:00"
        Me.TextBoxDEC.Name = "TextBoxDEC"
        Me.TextBoxDEC.Size = New System.Drawing.Size(87, 23)
        Me.TextBoxDEC.TabIndex = 2
        '
        'CheckBoxMselect
        '
        Me.CheckBoxMselect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxMselect.AutoSize = True
        Me.CheckBoxMselect.Location = New System.Drawing.Point(15, 237)
        Me.CheckBoxMselect.Name = "CheckBoxMselect"
        Me.CheckBoxMselect.Size = New System.Drawing.Size(106, 17)
        Me.CheckBoxMselect.TabIndex = 9
        Me.CheckBoxMselect.Text = "Multiple select"
        Me.CheckBoxMselect.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(437, 279)
        Me.ShapeContainer1.TabIndex = 12
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape1.BorderColor = System.Drawing.Color.DarkGray
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 434
        Me.LineShape1.Y1 = 255
        Me.LineShape1.Y2 = 255
        '
        'CheckBoxKeypad
        '
        Me.CheckBoxKeypad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxKeypad.AutoSize = True
        Me.CheckBoxKeypad.Location = New System.Drawing.Point(132, 237)
        Me.CheckBoxKeypad.Name = "CheckBoxKeypad"
        Me.CheckBoxKeypad.Size = New System.Drawing.Size(69, 17)
        Me.CheckBoxKeypad.TabIndex = 14
        Me.CheckBoxKeypad.Text = "Keypad"
        Me.ToolTip1.SetToolTip(Me.CheckBoxKeypad, "Use a numeric keypad for control")
        Me.CheckBoxKeypad.UseVisualStyleBackColor = True
        '
        'Form_Save_Restore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 279)
        Me.Controls.Add(Me.CheckBoxKeypad)
        Me.Controls.Add(Me.LabelKeyboard)
        Me.Controls.Add(Me.CheckBoxJD)
        Me.Controls.Add(Me.LabelKeys)
        Me.Controls.Add(Me.CheckBoxMselect)
        Me.Controls.Add(Me.ButtonAddAP)
        Me.Controls.Add(Me.TextBoxDEC)
        Me.Controls.Add(Me.TextBoxRA)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.ListBoxSR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "SaveRestorePos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.SaveRestorePos
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form_Save_Restore"
        Me.Text = "AP - Save & Restore RA/DEC"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GotoRADECToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBoxSR As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveListToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetListFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GotoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RADECToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddUsingMountsCurrentRADECToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddUsingRADECNameTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSelectedEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateSelectedEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedEntrysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAllEntriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearListFilenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ShowCurrentListFilenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxRA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxDEC As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ButtonAddAP As System.Windows.Forms.Button
    Friend WithEvents CheckBoxMselect As System.Windows.Forms.CheckBox
    Friend WithEvents GetRADECToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelKeys As System.Windows.Forms.Label
    Friend WithEvents UpdateSelectedEntryWithCurrentRADECToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxJD As System.Windows.Forms.CheckBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LabelKeyboard As System.Windows.Forms.Label
    Friend WithEvents CheckBoxKeypad As System.Windows.Forms.CheckBox
End Class
