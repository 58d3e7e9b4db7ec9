<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class emailForm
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
        Me.FromTxt = New System.Windows.Forms.TextBox()
        Me.ToTxt = New System.Windows.Forms.TextBox()
        Me.SubjectTxt = New System.Windows.Forms.TextBox()
        Me.MessageTxt = New System.Windows.Forms.TextBox()
        Me.copyCk = New System.Windows.Forms.CheckBox()
        Me.lheadCk = New System.Windows.Forms.CheckBox()
        Me.SendBut = New System.Windows.Forms.Button()
        Me.CancelBut = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        'Label1
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.Text = "From"
        'Label2
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 18)
        Me.Label2.Text = "To"
        'Label3
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 18)
        Me.Label3.Text = "Subject"
        'FromTxt
        Me.FromTxt.Location = New System.Drawing.Point(80, 12)
        Me.FromTxt.Name = "FromTxt"
        Me.FromTxt.Size = New System.Drawing.Size(480, 20)
        Me.FromTxt.TabIndex = 1
        'ToTxt
        Me.ToTxt.Location = New System.Drawing.Point(80, 42)
        Me.ToTxt.Name = "ToTxt"
        Me.ToTxt.Size = New System.Drawing.Size(480, 20)
        Me.ToTxt.TabIndex = 2
        'SubjectTxt
        Me.SubjectTxt.Location = New System.Drawing.Point(80, 72)
        Me.SubjectTxt.Name = "SubjectTxt"
        Me.SubjectTxt.Size = New System.Drawing.Size(480, 20)
        Me.SubjectTxt.TabIndex = 3
        'MessageTxt
        Me.MessageTxt.Location = New System.Drawing.Point(12, 102)
        Me.MessageTxt.Multiline = True
        Me.MessageTxt.Name = "MessageTxt"
        Me.MessageTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTxt.Size = New System.Drawing.Size(548, 220)
        Me.MessageTxt.TabIndex = 4
        'copyCk
        Me.copyCk.ForeColor = System.Drawing.Color.Green
        Me.copyCk.Location = New System.Drawing.Point(12, 330)
        Me.copyCk.Name = "copyCk"
        Me.copyCk.Size = New System.Drawing.Size(120, 20)
        Me.copyCk.TabIndex = 5
        Me.copyCk.Text = "Send me a copy"
        Me.copyCk.UseVisualStyleBackColor = True
        'lheadCk
        Me.lheadCk.ForeColor = System.Drawing.Color.Green
        Me.lheadCk.Location = New System.Drawing.Point(140, 330)
        Me.lheadCk.Name = "lheadCk"
        Me.lheadCk.Size = New System.Drawing.Size(120, 20)
        Me.lheadCk.TabIndex = 6
        Me.lheadCk.Text = "Use letterhead"
        Me.lheadCk.UseVisualStyleBackColor = True
        'SendBut
        Me.SendBut.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SendBut.Location = New System.Drawing.Point(390, 326)
        Me.SendBut.Name = "SendBut"
        Me.SendBut.Size = New System.Drawing.Size(80, 28)
        Me.SendBut.TabIndex = 7
        Me.SendBut.Text = "&Send"
        Me.SendBut.UseVisualStyleBackColor = True
        'CancelBut
        Me.CancelBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBut.Location = New System.Drawing.Point(480, 326)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(80, 28)
        Me.CancelBut.TabIndex = 8
        Me.CancelBut.Text = "&Cancel"
        Me.CancelBut.UseVisualStyleBackColor = True
        'emailForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.CancelButton = Me.CancelBut
        Me.ClientSize = New System.Drawing.Size(572, 364)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.SendBut)
        Me.Controls.Add(Me.lheadCk)
        Me.Controls.Add(Me.copyCk)
        Me.Controls.Add(Me.MessageTxt)
        Me.Controls.Add(Me.SubjectTxt)
        Me.Controls.Add(Me.ToTxt)
        Me.Controls.Add(Me.FromTxt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "emailForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Forward Email"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FromTxt As System.Windows.Forms.TextBox
    Friend WithEvents ToTxt As System.Windows.Forms.TextBox
    Friend WithEvents SubjectTxt As System.Windows.Forms.TextBox
    Friend WithEvents MessageTxt As System.Windows.Forms.TextBox
    Friend WithEvents copyCk As System.Windows.Forms.CheckBox
    Friend WithEvents lheadCk As System.Windows.Forms.CheckBox
    Friend WithEvents SendBut As System.Windows.Forms.Button
    Friend WithEvents CancelBut As System.Windows.Forms.Button
End Class
