''' <summary>
''' A choice dialog with two full-size panels, one offering print, print-to, condensed print, export
''' and email, the other offering five output formats and exit. Each button stores its choice in the
''' shared variables k, i or p and then hides the form, so the caller reads those values once a
''' modal ShowDialog returns. Hiding also hides both panels, so the caller must set the wanted panel
''' visible before each showing. Hovering any button copies its Tag into memoForm's help box, and
''' Escape and F1 are handled at form level.
''' </summary>
Public Class utilform


    ''' <summary>
    ''' On hide, condPrintbut and emailbut are switched off, so any showing that needs them must
    ''' make them visible again first.
    ''' </summary>
    Private Sub utilform_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            condPrintbut.Visible = False
            emailbut.Visible = False
            ' Hide alone does not end ShowDialog under Mono; a dialog result does.
            If Modal Then DialogResult = DialogResult.OK
        End If
        ' This runs on both show and hide, not only on hide.
        SetTopLevel(True)
    End Sub

    Private Sub utilform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The title is built from the current working directory, so it changes with the process
        ' directory rather than with the form.
        Text = CurDir() & "\" & " Creditors"
        Height = 223
        Width = 239
        formatPanel.Top = 0
        formatPanel.Left = 0
        PrintPanel.Top = 0
        PrintPanel.Left = 0
        ' Both panels fill the whole client area, so only the one that is set visible can be seen
        ' and used.
        formatPanel.Dock = System.Windows.Forms.DockStyle.Fill
        PrintPanel.Dock = DockStyle.Fill

    End Sub

    Private Sub Printbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Printbut.Click
        ' p is reset to 0 here, while condPrintbut sets it to 1 with the same k of 1.
        p = 0
        k = 1
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub Printtobut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Printtobut.Click
        p = 0
        k = 2
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub Exportbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exportbut.Click
        ' When doctype is not 4, p is left at whatever an earlier choice set.
        k = 3
        If doctype = 4 Then
            ' p briefly holds the MsgBoxResult code and is then reduced to 1 for Yes or 0 for No.
            p = MsgBox("Do you wish to Export condensed", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "EXPORT ")
            If p = MsgBoxResult.Yes Then
                p = 1
            Else
                p = 0
            End If
        End If
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub PExitbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PExitbut.Click
        ' Only k is reset to 0, and p keeps its earlier value.
        k = 0
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub fExitbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fExitbut.Click
        ' Setting i to 0 records that the format panel was left without choosing a format, since 1
        ' to 5 are set by the format buttons.
        i = 0
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub pdfbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdfbut.Click
        i = 1
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub Htmlbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Htmlbut.Click
        i = 2
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub DocBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocBut.Click
        i = 3
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub Jpegbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Jpegbut.Click
        i = 4
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub EXCELbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXCELbut.Click
        i = 5
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False
    End Sub

    Private Sub PExitbut_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PExitbut.MouseEnter, Htmlbut.MouseEnter, Jpegbut.MouseEnter, EXCELbut.MouseEnter, pdfbut.MouseEnter, DocBut.MouseEnter, Printbut.MouseEnter, PrintPanel.MouseEnter, Printtobut.MouseEnter, Exportbut.MouseEnter, formatPanel.MouseEnter, condPrintbut.MouseEnter, fExitbut.MouseEnter
        ' Tag is read late-bound from sender, so this relies on Option Strict being off.
        memoForm.helpbox.Text = sender.tag
    End Sub

    Private Sub condPrintbut_Click(sender As System.Object, e As System.EventArgs) Handles condPrintbut.Click
        p = 1
        k = 1
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False

    End Sub

    Private Sub utilform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        ' If both panels were visible, both exit handlers would run. The key press is swallowed
        ' even when neither panel is shown.
        If e.KeyData = Keys.Escape Then
            If formatPanel.Visible Then
                fExitbut_Click(Nothing, Nothing)
            End If
            If PrintPanel.Visible Then
                PExitbut_Click(Nothing, Nothing)
            End If
            e.SuppressKeyPress = True
        End If


        If e.KeyData = Keys.F1 Then
            e.SuppressKeyPress = True
            ' F1 opens the same help page whichever panel is showing.
            loadhelp("CredPrint.HTM")
        End If

    End Sub

    Private Sub emailbut_Click(sender As System.Object, e As System.EventArgs) Handles emailbut.Click
        ' The email choice resets p to 0, just as plain print does.
        p = 0
        k = 4
        Hide()
        formatPanel.Visible = False
        PrintPanel.Visible = False

    End Sub
End Class
