<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class memoNewForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FromCombo = New System.Windows.Forms.ComboBox()
        Me.toCombo = New System.Windows.Forms.ComboBox()
        Me.typeCombo = New System.Windows.Forms.ComboBox()
        Me.urgentCombo = New System.Windows.Forms.ComboBox()
        Me.TimeBox = New System.Windows.Forms.TextBox()
        Me.dayBox = New System.Windows.Forms.TextBox()
        Me.monthBox = New System.Windows.Forms.TextBox()
        Me.yearBox = New System.Windows.Forms.TextBox()
        Me.accountBox = New System.Windows.Forms.TextBox()
        Me.emailbox = New System.Windows.Forms.TextBox()
        Me.memoBox = New System.Windows.Forms.TextBox()
        Me.SendBut = New System.Windows.Forms.Button()
        Me.CancelBut = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        'Label1
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 18)
        Me.Label1.Text = "From"
        'Label2
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 18)
        Me.Label2.Text = "To"
        'Label3
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 18)
        Me.Label3.Text = "Type of Memo"
        'Label4
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(300, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 18)
        Me.Label4.Text = "Urgency"
        'Label5
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(12, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 18)
        Me.Label5.Text = "Time"
        'Label6
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(150, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 18)
        Me.Label6.Text = "Date"
        'Label7
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(300, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 18)
        Me.Label7.Text = "Account"
        'Label8
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(12, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 18)
        Me.Label8.Text = "Email"
        'FromCombo
        Me.FromCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FromCombo.ForeColor = System.Drawing.Color.Navy
        Me.FromCombo.Location = New System.Drawing.Point(110, 12)
        Me.FromCombo.Name = "FromCombo"
        Me.FromCombo.Size = New System.Drawing.Size(180, 21)
        Me.FromCombo.TabIndex = 1
        'toCombo
        Me.toCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toCombo.ForeColor = System.Drawing.Color.Navy
        Me.toCombo.Location = New System.Drawing.Point(110, 42)
        Me.toCombo.Name = "toCombo"
        Me.toCombo.Size = New System.Drawing.Size(180, 21)
        Me.toCombo.TabIndex = 2
        'typeCombo
        Me.typeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.typeCombo.ForeColor = System.Drawing.Color.Navy
        Me.typeCombo.Location = New System.Drawing.Point(110, 72)
        Me.typeCombo.Name = "typeCombo"
        Me.typeCombo.Size = New System.Drawing.Size(180, 21)
        Me.typeCombo.TabIndex = 3
        'urgentCombo
        Me.urgentCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.urgentCombo.ForeColor = System.Drawing.Color.Navy
        Me.urgentCombo.Location = New System.Drawing.Point(380, 72)
        Me.urgentCombo.Name = "urgentCombo"
        Me.urgentCombo.Size = New System.Drawing.Size(180, 21)
        Me.urgentCombo.TabIndex = 4
        'TimeBox
        Me.TimeBox.ForeColor = System.Drawing.Color.Navy
        Me.TimeBox.Location = New System.Drawing.Point(110, 102)
        Me.TimeBox.MaxLength = 5
        Me.TimeBox.Name = "TimeBox"
        Me.TimeBox.Size = New System.Drawing.Size(35, 21)
        Me.TimeBox.TabIndex = 5
        'dayBox
        Me.dayBox.ForeColor = System.Drawing.Color.Navy
        Me.dayBox.Location = New System.Drawing.Point(190, 102)
        Me.dayBox.MaxLength = 2
        Me.dayBox.Name = "dayBox"
        Me.dayBox.Size = New System.Drawing.Size(25, 21)
        Me.dayBox.TabIndex = 6
        'monthBox
        Me.monthBox.ForeColor = System.Drawing.Color.Navy
        Me.monthBox.Location = New System.Drawing.Point(220, 102)
        Me.monthBox.MaxLength = 2
        Me.monthBox.Name = "monthBox"
        Me.monthBox.Size = New System.Drawing.Size(25, 21)
        Me.monthBox.TabIndex = 7
        'yearBox
        Me.yearBox.ForeColor = System.Drawing.Color.Navy
        Me.yearBox.Location = New System.Drawing.Point(250, 102)
        Me.yearBox.MaxLength = 4
        Me.yearBox.Name = "yearBox"
        Me.yearBox.Size = New System.Drawing.Size(40, 21)
        Me.yearBox.TabIndex = 8
        'accountBox
        Me.accountBox.ForeColor = System.Drawing.Color.Navy
        Me.accountBox.Location = New System.Drawing.Point(380, 102)
        Me.accountBox.MaxLength = 5
        Me.accountBox.Name = "accountBox"
        Me.accountBox.Size = New System.Drawing.Size(60, 21)
        Me.accountBox.TabIndex = 9
        'emailbox
        Me.emailbox.ForeColor = System.Drawing.Color.Navy
        Me.emailbox.Location = New System.Drawing.Point(110, 132)
        Me.emailbox.MaxLength = 48
        Me.emailbox.Name = "emailbox"
        Me.emailbox.Size = New System.Drawing.Size(330, 21)
        Me.emailbox.TabIndex = 10
        'memoBox
        Me.memoBox.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memoBox.ForeColor = System.Drawing.Color.DarkGreen
        Me.memoBox.Location = New System.Drawing.Point(12, 162)
        Me.memoBox.MaxLength = 1000
        Me.memoBox.Multiline = True
        Me.memoBox.Name = "memoBox"
        Me.memoBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.memoBox.Size = New System.Drawing.Size(560, 180)
        Me.memoBox.TabIndex = 11
        'SendBut
        Me.SendBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SendBut.Location = New System.Drawing.Point(12, 352)
        Me.SendBut.Name = "SendBut"
        Me.SendBut.Size = New System.Drawing.Size(80, 30)
        Me.SendBut.TabIndex = 12
        Me.SendBut.Text = "&Send"
        Me.SendBut.UseVisualStyleBackColor = True
        'CancelBut
        Me.CancelBut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CancelBut.Location = New System.Drawing.Point(102, 352)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(80, 30)
        Me.CancelBut.TabIndex = 13
        Me.CancelBut.Text = "&Cancel"
        Me.CancelBut.UseVisualStyleBackColor = True
        'memoNewForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.CancelButton = Me.CancelBut
        Me.ClientSize = New System.Drawing.Size(584, 420)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.SendBut)
        Me.Controls.Add(Me.memoBox)
        Me.Controls.Add(Me.emailbox)
        Me.Controls.Add(Me.accountBox)
        Me.Controls.Add(Me.yearBox)
        Me.Controls.Add(Me.monthBox)
        Me.Controls.Add(Me.dayBox)
        Me.Controls.Add(Me.TimeBox)
        Me.Controls.Add(Me.urgentCombo)
        Me.Controls.Add(Me.typeCombo)
        Me.Controls.Add(Me.toCombo)
        Me.Controls.Add(Me.FromCombo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "memoNewForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Memo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents FromCombo As System.Windows.Forms.ComboBox
    Friend WithEvents toCombo As System.Windows.Forms.ComboBox
    Friend WithEvents typeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents urgentCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TimeBox As System.Windows.Forms.TextBox
    Friend WithEvents dayBox As System.Windows.Forms.TextBox
    Friend WithEvents monthBox As System.Windows.Forms.TextBox
    Friend WithEvents yearBox As System.Windows.Forms.TextBox
    Friend WithEvents accountBox As System.Windows.Forms.TextBox
    Friend WithEvents emailbox As System.Windows.Forms.TextBox
    Friend WithEvents memoBox As System.Windows.Forms.TextBox
    Friend WithEvents SendBut As System.Windows.Forms.Button
    Friend WithEvents CancelBut As System.Windows.Forms.Button
End Class
