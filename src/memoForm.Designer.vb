<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class memoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(memoForm))
        Me.memolist = New System.Windows.Forms.ListView()
        Me.numcol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.readcol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fromCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.datecol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.timeCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.typeCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.urgent = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.messCol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.C1Spell1 = New C1.Win.C1Spell.C1Spell()
        Me.textPanel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.mDnBut = New System.Windows.Forms.Button()
        Me.mUpBut = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AccountL = New System.Windows.Forms.Label()
        Me.dateL = New System.Windows.Forms.Label()
        Me.UrgentL = New System.Windows.Forms.Label()
        Me.TypeL = New System.Windows.Forms.Label()
        Me.FromL = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.memoTextBox = New System.Windows.Forms.RichTextBox()
        Me.ButPanel = New System.Windows.Forms.Panel()
        Me.lastBut = New System.Windows.Forms.Button()
        Me.printBut = New System.Windows.Forms.Button()
        Me.readBut = New System.Windows.Forms.Button()
        Me.emailbut = New System.Windows.Forms.Button()
        Me.newBut = New System.Windows.Forms.Button()
        Me.delBut = New System.Windows.Forms.Button()
        Me.ForwardBut = New System.Windows.Forms.Button()
        Me.findBut = New System.Windows.Forms.Button()
        Me.Donebut = New System.Windows.Forms.Button()
        Me.botPanel = New System.Windows.Forms.Panel()
        Me.helpbox = New System.Windows.Forms.Label()
        Me.topPanel = New System.Windows.Forms.Panel()
        Me.ReceiveBut = New System.Windows.Forms.Button()
        Me.setdefaultBut = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.topbutpanel = New System.Windows.Forms.Panel()
        Me.helpBut = New System.Windows.Forms.Button()
        Me.tmaxbut = New System.Windows.Forms.Button()
        Me.texitbut = New System.Windows.Forms.Button()
        Me.Tminbut = New System.Windows.Forms.Button()
        Me.UserChangeBut = New System.Windows.Forms.Button()
        Me.salesCombo = New System.Windows.Forms.ComboBox()
        Me.notePanel = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.scrollPanel = New System.Windows.Forms.Panel()
        Me.PBotBut = New System.Windows.Forms.Button()
        Me.DnBut = New System.Windows.Forms.Button()
        Me.upBut = New System.Windows.Forms.Button()
        Me.PTopBut = New System.Windows.Forms.Button()
        Me.textPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ButPanel.SuspendLayout()
        Me.botPanel.SuspendLayout()
        Me.topPanel.SuspendLayout()
        Me.topbutpanel.SuspendLayout()
        Me.notePanel.SuspendLayout()
        Me.scrollPanel.SuspendLayout()
        Me.SuspendLayout()
        'memolist
        Me.memolist.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.memolist.AllowColumnReorder = True
        Me.memolist.AutoArrange = False
        Me.memolist.BackColor = System.Drawing.SystemColors.Control
        Me.memolist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.numcol, Me.readcol, Me.fromCol, Me.datecol, Me.timeCol, Me.typeCol, Me.urgent, Me.messCol})
        Me.memolist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memolist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memolist.ForeColor = System.Drawing.Color.Black
        Me.memolist.FullRowSelect = True
        Me.memolist.GridLines = True
        Me.memolist.HideSelection = False
        Me.memolist.Location = New System.Drawing.Point(0, 38)
        Me.memolist.Margin = New System.Windows.Forms.Padding(0)
        Me.memolist.Name = "memolist"
        Me.memolist.Size = New System.Drawing.Size(804, 215)
        Me.memolist.TabIndex = 0
        Me.memolist.Tag = "To highlight more than 1 Memo, hold down the [Ctrl] key and click.  "
        Me.memolist.UseCompatibleStateImageBehavior = False
        Me.memolist.View = System.Windows.Forms.View.Details
        Me.memolist.VirtualMode = True
        'numcol
        Me.numcol.Text = " No."
        Me.numcol.Width = 3
        'readcol
        Me.readcol.Text = "*Read"
        Me.readcol.Width = 48
        'fromCol
        Me.fromCol.Text = "From"
        Me.fromCol.Width = 100
        'datecol
        Me.datecol.Text = "Date"
        Me.datecol.Width = 97
        'timeCol
        Me.timeCol.Text = " Time"
        'typeCol
        Me.typeCol.Text = "Type"
        Me.typeCol.Width = 78
        'urgent
        Me.urgent.Text = " Urgency"
        Me.urgent.Width = 73
        'messCol
        Me.messCol.Text = "          Message"
        Me.messCol.Width = 325
        'Splitter1
        Me.Splitter1.BackColor = System.Drawing.Color.SeaGreen
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 253)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(857, 5)
        Me.Splitter1.TabIndex = 72
        Me.Splitter1.TabStop = False
        'Timer1
        Me.Timer1.Interval = 250
        'PrintDialog1
        Me.PrintDialog1.UseEXDialog = True
        'C1Spell1
        Me.C1Spell1.CustomDictFiles = New String() {"custom.txt"}
        Me.C1Spell1.DialogChangedWord = ""
        Me.C1Spell1.DialogProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1Spell1.DialogProp.Location = New System.Drawing.Point(0, 0)
        Me.C1Spell1.DialogProp.Title = "Spelling Check"
        Me.C1Spell1.HelpBtnVisible = True
        Me.C1Spell1.IgnoreWithNumbers = True
        Me.C1Spell1.IntegerTag = 0
        Me.C1Spell1.MainDictFile = ""
        Me.C1Spell1.OptionBtnVisible = True
        Me.C1Spell1.Tag = ""
        Me.C1Spell1.UnderlineColor = System.Drawing.Color.Red
        'textPanel
        Me.textPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.textPanel.Controls.Add(Me.Panel1)
        Me.textPanel.Controls.Add(Me.Label7)
        Me.textPanel.Controls.Add(Me.Label6)
        Me.textPanel.Controls.Add(Me.Label5)
        Me.textPanel.Controls.Add(Me.Label4)
        Me.textPanel.Controls.Add(Me.Label3)
        Me.textPanel.Controls.Add(Me.AccountL)
        Me.textPanel.Controls.Add(Me.dateL)
        Me.textPanel.Controls.Add(Me.UrgentL)
        Me.textPanel.Controls.Add(Me.TypeL)
        Me.textPanel.Controls.Add(Me.FromL)
        Me.textPanel.Controls.Add(Me.Label2)
        Me.textPanel.Controls.Add(Me.memoTextBox)
        Me.textPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.textPanel.Location = New System.Drawing.Point(0, 258)
        Me.textPanel.Name = "textPanel"
        Me.textPanel.Size = New System.Drawing.Size(857, 200)
        Me.textPanel.TabIndex = 1
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.mDnBut)
        Me.Panel1.Controls.Add(Me.mUpBut)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(804, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(53, 200)
        Me.Panel1.TabIndex = 77
        'mDnBut
        Me.mDnBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.mDnBut.Image = CType(resources.GetObject("mDnBut.Image"), System.Drawing.Image)
        Me.mDnBut.Location = New System.Drawing.Point(0, 70)
        Me.mDnBut.Margin = New System.Windows.Forms.Padding(0)
        Me.mDnBut.Name = "mDnBut"
        Me.mDnBut.Size = New System.Drawing.Size(53, 53)
        Me.mDnBut.TabIndex = 5
        Me.mDnBut.TabStop = False
        Me.mDnBut.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.mDnBut.UseVisualStyleBackColor = True
        'mUpBut
        Me.mUpBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.mUpBut.Image = CType(resources.GetObject("mUpBut.Image"), System.Drawing.Image)
        Me.mUpBut.Location = New System.Drawing.Point(0, 17)
        Me.mUpBut.Margin = New System.Windows.Forms.Padding(0)
        Me.mUpBut.Name = "mUpBut"
        Me.mUpBut.Size = New System.Drawing.Size(53, 53)
        Me.mUpBut.TabIndex = 2
        Me.mUpBut.TabStop = False
        Me.mUpBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.mUpBut.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 17)
        Me.Label8.TabIndex = 6
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(704, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Label7.Size = New System.Drawing.Size(73, 18)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Account"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(577, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Label6.Size = New System.Drawing.Size(73, 18)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Urgency"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(397, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Label5.Size = New System.Drawing.Size(81, 18)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Type of Memo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(249, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Label4.Size = New System.Drawing.Size(73, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "From "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(55, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.Label3.Size = New System.Drawing.Size(73, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Date/Time "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'AccountL
        Me.AccountL.BackColor = System.Drawing.Color.Honeydew
        Me.AccountL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AccountL.Location = New System.Drawing.Point(676, 19)
        Me.AccountL.Name = "AccountL"
        Me.AccountL.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.AccountL.Size = New System.Drawing.Size(128, 18)
        Me.AccountL.TabIndex = 6
        Me.AccountL.Text = " "
        Me.AccountL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'dateL
        Me.dateL.BackColor = System.Drawing.Color.Honeydew
        Me.dateL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dateL.Location = New System.Drawing.Point(17, 19)
        Me.dateL.Name = "dateL"
        Me.dateL.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.dateL.Size = New System.Drawing.Size(154, 18)
        Me.dateL.TabIndex = 5
        Me.dateL.Text = " "
        Me.dateL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'UrgentL
        Me.UrgentL.BackColor = System.Drawing.Color.Honeydew
        Me.UrgentL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UrgentL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UrgentL.Location = New System.Drawing.Point(520, 19)
        Me.UrgentL.Name = "UrgentL"
        Me.UrgentL.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.UrgentL.Size = New System.Drawing.Size(150, 18)
        Me.UrgentL.TabIndex = 4
        Me.UrgentL.Text = " "
        Me.UrgentL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TypeL
        Me.TypeL.BackColor = System.Drawing.Color.Honeydew
        Me.TypeL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TypeL.Location = New System.Drawing.Point(365, 19)
        Me.TypeL.Name = "TypeL"
        Me.TypeL.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.TypeL.Size = New System.Drawing.Size(149, 18)
        Me.TypeL.TabIndex = 3
        Me.TypeL.Text = " "
        Me.TypeL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'FromL
        Me.FromL.BackColor = System.Drawing.Color.Honeydew
        Me.FromL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FromL.Location = New System.Drawing.Point(177, 19)
        Me.FromL.Name = "FromL"
        Me.FromL.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.FromL.Size = New System.Drawing.Size(183, 18)
        Me.FromL.TabIndex = 2
        Me.FromL.Text = " "
        Me.FromL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label2
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(17, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 157)
        Me.Label2.TabIndex = 1
        'memoTextBox
        Me.memoTextBox.AcceptsTab = True
        Me.memoTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.memoTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.memoTextBox.DetectUrls = False
        Me.memoTextBox.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memoTextBox.ForeColor = System.Drawing.Color.DarkGreen
        Me.memoTextBox.Location = New System.Drawing.Point(28, 42)
        Me.memoTextBox.MaxLength = 1000
        Me.memoTextBox.Name = "memoTextBox"
        Me.memoTextBox.RightMargin = 720
        Me.memoTextBox.Size = New System.Drawing.Size(776, 157)
        Me.memoTextBox.TabIndex = 0
        Me.memoTextBox.Tag = "View or edit Memo"
        Me.memoTextBox.Text = ""
        'ButPanel
        Me.ButPanel.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ButPanel.BackgroundImage = CType(resources.GetObject("ButPanel.BackgroundImage"), System.Drawing.Image)
        Me.ButPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButPanel.Controls.Add(Me.lastBut)
        Me.ButPanel.Controls.Add(Me.printBut)
        Me.ButPanel.Controls.Add(Me.readBut)
        Me.ButPanel.Controls.Add(Me.emailbut)
        Me.ButPanel.Controls.Add(Me.newBut)
        Me.ButPanel.Controls.Add(Me.delBut)
        Me.ButPanel.Controls.Add(Me.ForwardBut)
        Me.ButPanel.Controls.Add(Me.findBut)
        Me.ButPanel.Controls.Add(Me.Donebut)
        Me.ButPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButPanel.Location = New System.Drawing.Point(0, 458)
        Me.ButPanel.Name = "ButPanel"
        Me.ButPanel.Size = New System.Drawing.Size(857, 70)
        Me.ButPanel.TabIndex = 1
        'lastBut
        Me.lastBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lastBut.BackColor = System.Drawing.Color.Transparent
        Me.lastBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lastBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.lastBut.FlatAppearance.BorderSize = 0
        Me.lastBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.lastBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.lastBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lastBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lastBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lastBut.Image = CType(resources.GetObject("lastBut.Image"), System.Drawing.Image)
        Me.lastBut.Location = New System.Drawing.Point(708, 6)
        Me.lastBut.Name = "lastBut"
        Me.lastBut.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.lastBut.Size = New System.Drawing.Size(86, 59)
        Me.lastBut.TabIndex = 8
        Me.lastBut.Tag = "Click to Find a Message."
        Me.lastBut.Text = "&Last Unread"
        Me.lastBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lastBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.lastBut.UseVisualStyleBackColor = False
        'printBut
        Me.printBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.printBut.BackColor = System.Drawing.Color.Transparent
        Me.printBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.printBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.printBut.FlatAppearance.BorderSize = 0
        Me.printBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.printBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.printBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.printBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.printBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.printBut.Image = CType(resources.GetObject("printBut.Image"), System.Drawing.Image)
        Me.printBut.Location = New System.Drawing.Point(539, 6)
        Me.printBut.Name = "printBut"
        Me.printBut.Size = New System.Drawing.Size(80, 59)
        Me.printBut.TabIndex = 6
        Me.printBut.Tag = "Click to print this Memo."
        Me.printBut.Text = "&Print"
        Me.printBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.printBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.printBut.UseVisualStyleBackColor = False
        'readBut
        Me.readBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.readBut.BackColor = System.Drawing.Color.Transparent
        Me.readBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.readBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.readBut.FlatAppearance.BorderSize = 0
        Me.readBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.readBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.readBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.readBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.readBut.Image = CType(resources.GetObject("readBut.Image"), System.Drawing.Image)
        Me.readBut.Location = New System.Drawing.Point(96, 6)
        Me.readBut.Name = "readBut"
        Me.readBut.Size = New System.Drawing.Size(80, 59)
        Me.readBut.TabIndex = 1
        Me.readBut.Tag = "Click to set Memo as Read."
        Me.readBut.Text = "Mark &Read"
        Me.readBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.readBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.readBut.UseVisualStyleBackColor = False
        'emailbut
        Me.emailbut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.emailbut.BackColor = System.Drawing.Color.Transparent
        Me.emailbut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.emailbut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.emailbut.FlatAppearance.BorderSize = 0
        Me.emailbut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.emailbut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.emailbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.emailbut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.emailbut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.emailbut.Image = CType(resources.GetObject("emailbut.Image"), System.Drawing.Image)
        Me.emailbut.Location = New System.Drawing.Point(439, 6)
        Me.emailbut.Name = "emailbut"
        Me.emailbut.Size = New System.Drawing.Size(96, 59)
        Me.emailbut.TabIndex = 5
        Me.emailbut.Tag = "Click to Forward Memo by Email "
        Me.emailbut.Text = "Forward &Email "
        Me.emailbut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.emailbut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.emailbut.UseCompatibleTextRendering = True
        Me.emailbut.UseVisualStyleBackColor = False
        'newBut
        Me.newBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.newBut.BackColor = System.Drawing.Color.Transparent
        Me.newBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.newBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.newBut.FlatAppearance.BorderSize = 0
        Me.newBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.newBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.newBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.newBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.newBut.Image = CType(resources.GetObject("newBut.Image"), System.Drawing.Image)
        Me.newBut.Location = New System.Drawing.Point(180, 6)
        Me.newBut.Name = "newBut"
        Me.newBut.Size = New System.Drawing.Size(87, 59)
        Me.newBut.TabIndex = 2
        Me.newBut.Tag = "Click to make a new Memo to send. "
        Me.newBut.Text = "New Memo"
        Me.newBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.newBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.newBut.UseVisualStyleBackColor = False
        'delBut
        Me.delBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.delBut.BackColor = System.Drawing.Color.Transparent
        Me.delBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.delBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.delBut.FlatAppearance.BorderSize = 0
        Me.delBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.delBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.delBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.delBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.delBut.Image = CType(resources.GetObject("delBut.Image"), System.Drawing.Image)
        Me.delBut.Location = New System.Drawing.Point(355, 6)
        Me.delBut.Name = "delBut"
        Me.delBut.Size = New System.Drawing.Size(80, 59)
        Me.delBut.TabIndex = 4
        Me.delBut.Tag = "Click to Delete all Selected Memo's from the list."
        Me.delBut.Text = "&Delete "
        Me.delBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.delBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.delBut.UseVisualStyleBackColor = False
        'ForwardBut
        Me.ForwardBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ForwardBut.BackColor = System.Drawing.Color.Transparent
        Me.ForwardBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ForwardBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.ForwardBut.FlatAppearance.BorderSize = 0
        Me.ForwardBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.ForwardBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.ForwardBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ForwardBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForwardBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ForwardBut.Image = CType(resources.GetObject("ForwardBut.Image"), System.Drawing.Image)
        Me.ForwardBut.Location = New System.Drawing.Point(271, 6)
        Me.ForwardBut.Name = "ForwardBut"
        Me.ForwardBut.Size = New System.Drawing.Size(80, 59)
        Me.ForwardBut.TabIndex = 3
        Me.ForwardBut.Tag = "Click to Forward Memo"
        Me.ForwardBut.Text = "&Forward "
        Me.ForwardBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ForwardBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ForwardBut.UseVisualStyleBackColor = False
        'findBut
        Me.findBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.findBut.BackColor = System.Drawing.Color.Transparent
        Me.findBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.findBut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.findBut.FlatAppearance.BorderSize = 0
        Me.findBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.findBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.findBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.findBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.findBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.findBut.Image = CType(resources.GetObject("findBut.Image"), System.Drawing.Image)
        Me.findBut.Location = New System.Drawing.Point(623, 6)
        Me.findBut.Name = "findBut"
        Me.findBut.Size = New System.Drawing.Size(80, 59)
        Me.findBut.TabIndex = 7
        Me.findBut.Tag = "Click to Find a Message."
        Me.findBut.Text = "&Find"
        Me.findBut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.findBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.findBut.UseVisualStyleBackColor = False
        'Donebut
        Me.Donebut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Donebut.BackColor = System.Drawing.Color.Transparent
        Me.Donebut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Donebut.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.Donebut.FlatAppearance.BorderSize = 0
        Me.Donebut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.Donebut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.Donebut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Donebut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Donebut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Donebut.Image = CType(resources.GetObject("Donebut.Image"), System.Drawing.Image)
        Me.Donebut.Location = New System.Drawing.Point(12, 6)
        Me.Donebut.Name = "Donebut"
        Me.Donebut.Size = New System.Drawing.Size(80, 59)
        Me.Donebut.TabIndex = 0
        Me.Donebut.Tag = "Click to exit Memo Mail"
        Me.Donebut.Text = "Done E&xit"
        Me.Donebut.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Donebut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Donebut.UseVisualStyleBackColor = False
        'botPanel
        Me.botPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.botPanel.BackgroundImage = My.Resources.Resources.butbarB3
        Me.botPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.botPanel.Controls.Add(Me.helpbox)
        Me.botPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.botPanel.Location = New System.Drawing.Point(0, 528)
        Me.botPanel.Name = "botPanel"
        Me.botPanel.Size = New System.Drawing.Size(857, 38)
        Me.botPanel.TabIndex = 64
        'helpbox
        Me.helpbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.helpbox.BackColor = System.Drawing.Color.Transparent
        Me.helpbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.helpbox.ForeColor = System.Drawing.Color.Indigo
        Me.helpbox.Location = New System.Drawing.Point(11, 12)
        Me.helpbox.Name = "helpbox"
        Me.helpbox.Size = New System.Drawing.Size(834, 16)
        Me.helpbox.TabIndex = 50
        Me.helpbox.Text = "Help Box"
        Me.helpbox.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'topPanel
        Me.topPanel.BackgroundImage = My.Resources.Resources.butbarB3
        Me.topPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.topPanel.Controls.Add(Me.ReceiveBut)
        Me.topPanel.Controls.Add(Me.setdefaultBut)
        Me.topPanel.Controls.Add(Me.Label1)
        Me.topPanel.Controls.Add(Me.topbutpanel)
        Me.topPanel.Controls.Add(Me.UserChangeBut)
        Me.topPanel.Controls.Add(Me.salesCombo)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 0)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(857, 38)
        Me.topPanel.TabIndex = 2
        'ReceiveBut
        Me.ReceiveBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceiveBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ReceiveBut.Location = New System.Drawing.Point(521, 7)
        Me.ReceiveBut.Name = "ReceiveBut"
        Me.ReceiveBut.Size = New System.Drawing.Size(121, 26)
        Me.ReceiveBut.TabIndex = 61
        Me.ReceiveBut.Tag = "Click to Receive new and Refresh list."
        Me.ReceiveBut.Text = "Receive/Refresh"
        Me.ReceiveBut.UseVisualStyleBackColor = True
        'setdefaultBut
        Me.setdefaultBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.setdefaultBut.Location = New System.Drawing.Point(249, 7)
        Me.setdefaultBut.Name = "setdefaultBut"
        Me.setdefaultBut.Size = New System.Drawing.Size(84, 26)
        Me.setdefaultBut.TabIndex = 2
        Me.setdefaultBut.Tag = "Click to Set as the default user for this computer"
        Me.setdefaultBut.Text = "Set as Default"
        Me.setdefaultBut.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Indigo
        Me.Label1.Location = New System.Drawing.Point(354, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 29)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Memo Mail"
        'topbutpanel
        Me.topbutpanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.topbutpanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.topbutpanel.Controls.Add(Me.helpBut)
        Me.topbutpanel.Controls.Add(Me.tmaxbut)
        Me.topbutpanel.Controls.Add(Me.texitbut)
        Me.topbutpanel.Controls.Add(Me.Tminbut)
        Me.topbutpanel.Location = New System.Drawing.Point(731, 6)
        Me.topbutpanel.Name = "topbutpanel"
        Me.topbutpanel.Size = New System.Drawing.Size(114, 28)
        Me.topbutpanel.TabIndex = 59
        'helpBut
        Me.helpBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.helpBut.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.helpBut.BackgroundImage = CType(resources.GetObject("helpBut.BackgroundImage"), System.Drawing.Image)
        Me.helpBut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.helpBut.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.helpBut.FlatAppearance.BorderSize = 0
        Me.helpBut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.helpBut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.helpBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.helpBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.helpBut.ForeColor = System.Drawing.Color.White
        Me.helpBut.Location = New System.Drawing.Point(2, 0)
        Me.helpBut.Margin = New System.Windows.Forms.Padding(0)
        Me.helpBut.Name = "helpBut"
        Me.helpBut.Size = New System.Drawing.Size(28, 28)
        Me.helpBut.TabIndex = 3
        Me.helpBut.TabStop = False
        Me.helpBut.Tag = "Click for help"
        Me.helpBut.UseVisualStyleBackColor = False
        'tmaxbut
        Me.tmaxbut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tmaxbut.BackColor = System.Drawing.Color.Blue
        Me.tmaxbut.BackgroundImage = CType(resources.GetObject("tmaxbut.BackgroundImage"), System.Drawing.Image)
        Me.tmaxbut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tmaxbut.FlatAppearance.BorderSize = 0
        Me.tmaxbut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Navy
        Me.tmaxbut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tmaxbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tmaxbut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmaxbut.ForeColor = System.Drawing.Color.White
        Me.tmaxbut.Location = New System.Drawing.Point(58, 0)
        Me.tmaxbut.Margin = New System.Windows.Forms.Padding(0)
        Me.tmaxbut.Name = "tmaxbut"
        Me.tmaxbut.Size = New System.Drawing.Size(28, 28)
        Me.tmaxbut.TabIndex = 1
        Me.tmaxbut.TabStop = False
        Me.tmaxbut.Tag = "Click to resize "
        Me.tmaxbut.UseVisualStyleBackColor = False
        'texitbut
        Me.texitbut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.texitbut.BackColor = System.Drawing.Color.Red
        Me.texitbut.BackgroundImage = CType(resources.GetObject("texitbut.BackgroundImage"), System.Drawing.Image)
        Me.texitbut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.texitbut.FlatAppearance.BorderSize = 0
        Me.texitbut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Maroon
        Me.texitbut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.texitbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.texitbut.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.texitbut.ForeColor = System.Drawing.Color.White
        Me.texitbut.Location = New System.Drawing.Point(86, 0)
        Me.texitbut.Margin = New System.Windows.Forms.Padding(0)
        Me.texitbut.Name = "texitbut"
        Me.texitbut.Size = New System.Drawing.Size(28, 28)
        Me.texitbut.TabIndex = 0
        Me.texitbut.TabStop = False
        Me.texitbut.Tag = "Click to exit without saving changes"
        Me.texitbut.Text = "      X"
        Me.texitbut.UseVisualStyleBackColor = False
        'Tminbut
        Me.Tminbut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tminbut.BackColor = System.Drawing.Color.Blue
        Me.Tminbut.BackgroundImage = CType(resources.GetObject("Tminbut.BackgroundImage"), System.Drawing.Image)
        Me.Tminbut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tminbut.FlatAppearance.BorderSize = 0
        Me.Tminbut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Navy
        Me.Tminbut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tminbut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tminbut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tminbut.ForeColor = System.Drawing.Color.White
        Me.Tminbut.Location = New System.Drawing.Point(30, 0)
        Me.Tminbut.Margin = New System.Windows.Forms.Padding(0)
        Me.Tminbut.Name = "Tminbut"
        Me.Tminbut.Size = New System.Drawing.Size(28, 28)
        Me.Tminbut.TabIndex = 0
        Me.Tminbut.TabStop = False
        Me.Tminbut.Tag = "Click to minimize "
        Me.Tminbut.UseVisualStyleBackColor = False
        'UserChangeBut
        Me.UserChangeBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.UserChangeBut.Location = New System.Drawing.Point(11, 7)
        Me.UserChangeBut.Name = "UserChangeBut"
        Me.UserChangeBut.Size = New System.Drawing.Size(58, 26)
        Me.UserChangeBut.TabIndex = 1
        Me.UserChangeBut.Tag = "Click to add or change a name in the user list"
        Me.UserChangeBut.Text = "Change"
        Me.UserChangeBut.UseVisualStyleBackColor = True
        'salesCombo
        Me.salesCombo.DropDownHeight = 150
        Me.salesCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.salesCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.salesCombo.ForeColor = System.Drawing.Color.Navy
        Me.salesCombo.IntegralHeight = False
        Me.salesCombo.Location = New System.Drawing.Point(72, 8)
        Me.salesCombo.Name = "salesCombo"
        Me.salesCombo.Size = New System.Drawing.Size(173, 24)
        Me.salesCombo.TabIndex = 0
        'notePanel
        Me.notePanel.BackColor = System.Drawing.Color.LawnGreen
        Me.notePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.notePanel.Controls.Add(Me.Label16)
        Me.notePanel.Location = New System.Drawing.Point(247, 146)
        Me.notePanel.Name = "notePanel"
        Me.notePanel.Size = New System.Drawing.Size(312, 100)
        Me.notePanel.TabIndex = 75
        Me.notePanel.Visible = False
        'Label16
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Image = CType(resources.GetObject("Label16.Image"), System.Drawing.Image)
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(58, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(219, 33)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = " Email Working"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'scrollPanel
        Me.scrollPanel.BackColor = System.Drawing.Color.Transparent
        Me.scrollPanel.Controls.Add(Me.PBotBut)
        Me.scrollPanel.Controls.Add(Me.DnBut)
        Me.scrollPanel.Controls.Add(Me.upBut)
        Me.scrollPanel.Controls.Add(Me.PTopBut)
        Me.scrollPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.scrollPanel.Location = New System.Drawing.Point(804, 38)
        Me.scrollPanel.Name = "scrollPanel"
        Me.scrollPanel.Size = New System.Drawing.Size(53, 215)
        Me.scrollPanel.TabIndex = 76
        'PBotBut
        Me.PBotBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBotBut.Image = CType(resources.GetObject("PBotBut.Image"), System.Drawing.Image)
        Me.PBotBut.Location = New System.Drawing.Point(0, 159)
        Me.PBotBut.Margin = New System.Windows.Forms.Padding(0)
        Me.PBotBut.Name = "PBotBut"
        Me.PBotBut.Size = New System.Drawing.Size(53, 53)
        Me.PBotBut.TabIndex = 1
        Me.PBotBut.TabStop = False
        Me.PBotBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PBotBut.UseVisualStyleBackColor = True
        'DnBut
        Me.DnBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.DnBut.Image = CType(resources.GetObject("DnBut.Image"), System.Drawing.Image)
        Me.DnBut.Location = New System.Drawing.Point(0, 106)
        Me.DnBut.Margin = New System.Windows.Forms.Padding(0)
        Me.DnBut.Name = "DnBut"
        Me.DnBut.Size = New System.Drawing.Size(53, 53)
        Me.DnBut.TabIndex = 5
        Me.DnBut.TabStop = False
        Me.DnBut.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.DnBut.UseVisualStyleBackColor = True
        'upBut
        Me.upBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.upBut.Image = CType(resources.GetObject("upBut.Image"), System.Drawing.Image)
        Me.upBut.Location = New System.Drawing.Point(0, 53)
        Me.upBut.Margin = New System.Windows.Forms.Padding(0)
        Me.upBut.Name = "upBut"
        Me.upBut.Size = New System.Drawing.Size(53, 53)
        Me.upBut.TabIndex = 2
        Me.upBut.TabStop = False
        Me.upBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.upBut.UseVisualStyleBackColor = True
        'PTopBut
        Me.PTopBut.Dock = System.Windows.Forms.DockStyle.Top
        Me.PTopBut.Image = CType(resources.GetObject("PTopBut.Image"), System.Drawing.Image)
        Me.PTopBut.Location = New System.Drawing.Point(0, 0)
        Me.PTopBut.Margin = New System.Windows.Forms.Padding(0)
        Me.PTopBut.Name = "PTopBut"
        Me.PTopBut.Size = New System.Drawing.Size(53, 53)
        Me.PTopBut.TabIndex = 0
        Me.PTopBut.TabStop = False
        Me.PTopBut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PTopBut.UseVisualStyleBackColor = True
        'memoForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.notePanel)
        Me.Controls.Add(Me.memolist)
        Me.Controls.Add(Me.scrollPanel)
        Me.Controls.Add(Me.topPanel)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.textPanel)
        Me.Controls.Add(Me.ButPanel)
        Me.Controls.Add(Me.botPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "memoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "785, 600"
        Me.Text = "Form1"
        Me.textPanel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ButPanel.ResumeLayout(False)
        Me.botPanel.ResumeLayout(False)
        Me.topPanel.ResumeLayout(False)
        Me.topPanel.PerformLayout()
        Me.topbutpanel.ResumeLayout(False)
        Me.notePanel.ResumeLayout(False)
        Me.scrollPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents topPanel As System.Windows.Forms.Panel
    Friend WithEvents textPanel As System.Windows.Forms.Panel
    Friend WithEvents botPanel As System.Windows.Forms.Panel
    Friend WithEvents helpbox As System.Windows.Forms.Label
    Friend WithEvents memolist As System.Windows.Forms.ListView
    Friend WithEvents numcol As System.Windows.Forms.ColumnHeader
    Friend WithEvents datecol As System.Windows.Forms.ColumnHeader
    Friend WithEvents urgent As System.Windows.Forms.ColumnHeader
    Friend WithEvents fromCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents messCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButPanel As System.Windows.Forms.Panel
    Friend WithEvents printBut As System.Windows.Forms.Button
    Friend WithEvents readBut As System.Windows.Forms.Button
    Friend WithEvents emailbut As System.Windows.Forms.Button
    Friend WithEvents newBut As System.Windows.Forms.Button
    Friend WithEvents delBut As System.Windows.Forms.Button
    Friend WithEvents ForwardBut As System.Windows.Forms.Button
    Friend WithEvents findBut As System.Windows.Forms.Button
    Friend WithEvents Donebut As System.Windows.Forms.Button
    Friend WithEvents timeCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents UserChangeBut As System.Windows.Forms.Button
    Friend WithEvents salesCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents memoTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents topbutpanel As System.Windows.Forms.Panel
    Friend WithEvents helpBut As System.Windows.Forms.Button
    Friend WithEvents tmaxbut As System.Windows.Forms.Button
    Friend WithEvents texitbut As System.Windows.Forms.Button
    Friend WithEvents Tminbut As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents setdefaultBut As System.Windows.Forms.Button
    Friend WithEvents readcol As System.Windows.Forms.ColumnHeader
    Friend WithEvents typeCol As System.Windows.Forms.ColumnHeader
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents C1Spell1 As C1.Win.C1Spell.C1Spell
    Friend WithEvents notePanel As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ReceiveBut As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FromL As System.Windows.Forms.Label
    Friend WithEvents UrgentL As System.Windows.Forms.Label
    Friend WithEvents TypeL As System.Windows.Forms.Label
    Friend WithEvents AccountL As System.Windows.Forms.Label
    Friend WithEvents dateL As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lastBut As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mDnBut As System.Windows.Forms.Button
    Friend WithEvents mUpBut As System.Windows.Forms.Button
    Friend WithEvents scrollPanel As System.Windows.Forms.Panel
    Friend WithEvents upBut As System.Windows.Forms.Button
    Friend WithEvents DnBut As System.Windows.Forms.Button
    Friend WithEvents PBotBut As System.Windows.Forms.Button
    Friend WithEvents PTopBut As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
