' Draws text, rectangles, lines and pictures onto a page through any object that has a Graphics
' property, usually the PrintPageEventArgs of a PrintDocument's PrintPage handler. Every drawing
' routine reads the same module-level state: the font settings, the colours, the pen width, and
' the alinex/aliney offsets that are added to each coordinate. Callers therefore set that state
' before drawing. The text-wrapping routines measure with TextWidth and pass the running vertical
' position back by reference. The setup routines check the installed printers and the paper size,
' and PrinterSetup can show the print dialog and change the Windows default printer.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

' Printing methods that replace the Printer methods no longer supported by vb.net
Friend Module Printing
    ''' <summary>
    ''' Offsets added to every x and y that the drawing routines receive, so a whole page layout can
    ''' be shifted at once.
    ''' </summary>
    Public alinex, aliney As Integer

    ''' <summary>
    ''' ANSI entry point of the Windows spooler API; it changes the system-wide default printer and
    ''' returns True on success.
    ''' </summary>
    Declare Function SetDefaultPrinter Lib "winspool.drv" _
        Alias "SetDefaultPrinterA" _
        (ByVal pszPrinter As String) As Boolean

    ''' <summary>
    ''' Shared drawing state, read fresh on each call, so a change affects every later call until it
    ''' is set again.
    ''' </summary>
    Public PFontName As String = "Arial"
    Public PFontSize As Integer = 10
    Public PFontBold As Boolean = False
    Public PFontItalic As Boolean = False
    Public PFontUnderline As Boolean = False
    Public PForeColor As System.Drawing.Color = Color.Black
    ''' <summary>
    ''' Pen width used for lines and rectangle outlines; it is also the unit that the dotted-line
    ''' dash pattern scales by.
    ''' </summary>
    Public PDrawWidth As Single = 0.5
    Public PFillColor As System.Drawing.Color = Color.Black

    Public Sub PrintText(ByRef PrintArgs As Object, ByRef rub As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal leftalign As Boolean = True)

        ' If any drawing step fails, a message naming the font is shown and execution resumes at
        ' the statement after the one that failed.
        On Error GoTo errtrap
        ' Starts as Regular (zero); each enabled flag is ORed in, so bold, italic and underline
        ' combine.
        Dim mFontStyle As FontStyle
        If PFontBold = True Then mFontStyle = FontStyle.Bold
        If PFontItalic = True Then mFontStyle = FontStyle.Italic Or mFontStyle
        If PFontUnderline = True Then mFontStyle = FontStyle.Underline Or mFontStyle
        ' A zero size is replaced permanently in the shared setting, not just for this call.
        If PFontSize = 0 Then PFontSize = 8
        Dim mfont As New Font(PFontName, PFontSize, mFontStyle)
        Dim mBrush As Brush = New SolidBrush(PForeColor)
        ' With leftalign False, x is the right edge: the measured width is subtracted. For
        ' example, x=500 with a width of 120 draws from 380.
        If leftalign Then
            PrintArgs.Graphics.DrawString(rub, mfont, mBrush, x + alinex, y + aliney)
        Else
            If TypeOf PrintArgs Is PrintPageEventArgs Then
                PrintArgs.Graphics.DrawString(rub, mfont, mBrush, x + alinex - PrintArgs.Graphics.MeasureString(rub, mfont).Width, y + aliney)
            Else
                ' Without page arguments, the width is measured on a throwaway control's screen
                ' graphics, which is then disposed.
                Dim ctrl = New Control, g = ctrl.CreateGraphics()
                PrintArgs.Graphics.DrawString(rub, mfont, mBrush, (x + alinex) - g.MeasureString(rub, mfont).Width, y + aliney)
                g.Dispose() : ctrl.Dispose()
            End If
        End If
        mBrush.Dispose() : mfont.Dispose()
        Return
' Reached only through On Error; a normal run returns before this label.
errtrap:    MsgBox("An error printing text happened, It may be a font is missing - " & PFontName)

        Resume Next
    End Sub

    Public Sub PrintRectangle(ByRef PrintArgs As Object, _
                              ByVal x As Integer, ByVal y As Integer, _
                              ByVal width As Integer, ByVal height As Integer, _
                              Optional ByVal FillStyle As Integer = 0, _
                              Optional ByVal ShadowOffset As Integer = 0)

        Dim mbrush As Brush
        Dim mPen As Pen

        ' The shadow is a silver copy offset down and right. The opaque fill below covers most of
        ' it, so only a strip of the shadow shows past the bottom and right edges.
        If ShadowOffset > 0 Then
            mbrush = New SolidBrush(Color.Silver)
            PrintArgs.Graphics.FillRectangle(mbrush, x + ShadowOffset + alinex, y + ShadowOffset + aliney, width, height)
            mbrush.Dispose()
        End If

        ' FillStyle 1 is solid in PForeColor, 2 to 7 are hatches in PForeColor on white, and any
        ' other value, including the default 0, gives plain white. Every case paints opaquely over
        ' whatever lay beneath.
        Select Case FillStyle
            Case 1
                mbrush = New SolidBrush(PForeColor)
            Case 2
                mbrush = New HatchBrush(HatchStyle.Horizontal, PForeColor, Color.White)
            Case 3
                mbrush = New HatchBrush(HatchStyle.Vertical, PForeColor, Color.White)
            Case 4
                mbrush = New HatchBrush(HatchStyle.DashedUpwardDiagonal, PForeColor, Color.White)
            Case 5
                mbrush = New HatchBrush(HatchStyle.DashedDownwardDiagonal, PForeColor, Color.White)
            Case 6
                mbrush = New HatchBrush(HatchStyle.Cross, PForeColor, Color.White)
            Case 7
                mbrush = New HatchBrush(HatchStyle.DiagonalCross, PForeColor, Color.White)
            Case Else
                mbrush = New SolidBrush(Color.White)
        End Select
        PrintArgs.Graphics.FillRectangle(mbrush, x + alinex, y + aliney, width, height)
        mbrush.Dispose()

        ' The outline is drawn after the fill so the border stays visible on top of it.
        mPen = New Pen(PForeColor, PDrawWidth)
        PrintArgs.Graphics.DrawRectangle(mPen, x + alinex, y + aliney, width, height)
        mPen.Dispose()


    End Sub

    Public Sub PrintdotLine(ByRef PrintArgs As Object, ByVal x As Integer, ByVal y As Integer, _
               ByVal x2 As Integer, ByVal y2 As Integer)
        Dim mPen As New Pen(PForeColor, PDrawWidth)
        ' GDI+ scales dash lengths by pen width, so with PDrawWidth 0.5 this gives 5-unit dashes
        ' and 2.5-unit gaps.
        mPen.DashPattern = New Single() {10, 5}
        mPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
        PrintArgs.Graphics.DrawLine(mPen, x + alinex, y + aliney, x2 + alinex, y2 + aliney)
        mPen.Dispose()
    End Sub

    Public Sub PrintLine(ByRef PrintArgs As Object, ByVal x As Integer, ByVal y As Integer, _
               ByVal x2 As Integer, ByVal y2 As Integer)
        Dim mPen As New Pen(PForeColor, PDrawWidth)
        PrintArgs.Graphics.DrawLine(mPen, x + alinex, y + aliney, x2 + alinex, y2 + aliney)
        mPen.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the width of rub in the current font name and size, measured as MeasureText
    ''' describes.
    ''' </summary>
    Public Function TextWidth(ByRef PrintArgs As Object, ByRef rub As String) As Single
        Return MeasureText(PrintArgs, rub).Width
    End Function

    ''' <summary>
    ''' Measures on the page's graphics when printing, otherwise on a screen control's graphics.
    ''' </summary>
    Private Function MeasureText(ByRef PrintArgs As Object, ByRef rub As String) As SizeF
        ' Only the font name and size are used, so bold, italic or underlined text is measured as
        ' regular.
        Using mfont As New Font(PFontName, PFontSize)
            If TypeOf PrintArgs Is PrintPageEventArgs Then
                Return PrintArgs.Graphics.MeasureString(rub, mfont)
            Else
                Using ctrl = New Control, g = ctrl.CreateGraphics()
                    Return g.MeasureString(rub, mfont)
                End Using
            End If
        End Using
    End Function

    ''' <summary>
    ''' Wraps rub within width ln starting at left L, moving T down 15 before each printed line and
    ''' leaving it at the last line's position for the caller.
    ''' </summary>
    Public Sub formatlongtext(ByRef PrintArgs As Object, ByVal rub As String, ByVal ln As Integer, _
               ByVal L As Integer, ByRef T As Integer)
        Dim charpos As Integer
        Dim line As String
        ' Each line buffer starts with a space that Trim removes before printing.
        line = " "

        For charpos = 1 To Len(rub)

            ' CR and LF each end a line, so a CR LF pair advances T twice and prints an empty line
            ' for the second.
            If Mid(rub, charpos, 1) = Chr(10) Or Mid(rub, charpos, 1) = Chr(13) Then
                T += 15
                PrintText(PrintArgs, Trim(line), L, T)
                line = " "
                Continue For
            End If

            ' Once the buffer is wider than ln-15, it breaks at the next space. If the buffer
            ' grows past ln+30 without a space, it is cut there and the rest continues on a line
            ' that begins with a hyphen.
            If TextWidth(PrintArgs, line) > (ln - 15) Then
                If Mid(rub, charpos, 1) = " " Then
                    T += 15
                    PrintText(PrintArgs, Trim(line), L, T)
                    line = " "
                End If
                If TextWidth(PrintArgs, line) > ln + 30 Then
                    T += 15
                    PrintText(PrintArgs, Trim(line), L, T)
                    line = "-"
                End If
            End If


            line = line & Mid(rub, charpos, 1)

        Next

        T += 15
        PrintText(PrintArgs, Trim(line), L, T)

    End Sub

    ''' <summary>
    ''' Prints rub wrapped to width ln at left L, at most lines lines, with H as the line step added
    ''' to T. If lines is 0, nothing is printed; a negative value prints until the text runs out.
    ''' Blank text only advances T by H. The return value is always empty.
    ''' </summary>
    Public Function TextLongprint(ByRef PrintArgs As Object, ByVal rub As String, ByVal ln As Integer, _
             ByVal L As Integer, ByRef T As Integer, ByVal lines As Integer, ByVal H As Integer, _
             Optional ByVal restart As Integer = 0) As String
        If Trim(rub) = "" Then
            T += H
            Return ""
        End If
        Dim linewidth As Integer
        Dim line As String
        Dim i, j As Integer
        Dim linecount As Integer = 0
        j = 1
        linewidth = 0
        rub = Trim(rub) + " "     ' add space to end of rub so it wraps correctly


        ' j is the index of the first character not yet printed; each pass prints one line and
        ' moves j past it.
        While linecount <> lines And j < Len(rub)
            line = ""
            linewidth = -1
            ' Characters are added while the line measures under ln-5. Each space records
            ' linewidth as the number of characters before it, so the line is later cut at the
            ' last space that fit. For "ab cd ef " from j=1, the spaces give 2, then 5.
            For i = j To Len(rub)
                If TextWidth(PrintArgs, line) < ln - 5 Then
                    line = line & Mid(rub, i, 1)
                    If Mid(rub, i, 1) = " " Then
                        linewidth = i - j
                    End If
                    If Mid(rub, i, 1) = Chr(10) Then
                        linewidth = i - j
                        T += H
                        Exit For
                    End If
                Else
                    If Mid(rub, i, 1) = " " Then
                        linewidth = i - j
                    End If
                    ' T moves down only when a line is cut by width or by a line feed, so a final
                    ' piece that fits is printed at the current T.
                    T += H
                    Exit For
                End If
            Next i
            ' A linewidth still -1 means no space was found, so the whole piece is printed,
            ' hyphenated unless it ends in a space.
            If linewidth = -1 Then
                ' Setting linewidth to Len(line)-1 makes j advance by Len(line), so the next line
                ' starts at the first character not yet printed.
                linewidth = Len(line) - 1
                If Right(line, 1) = " " Then
                    T += H
                    PrintText(PrintArgs, line, L, T)
                Else
                    PrintText(PrintArgs, line + "-", L, T)
                End If
            Else
                ' For example, with j=1 and linewidth=5, this prints "ab cd" and j becomes 7,
                ' skipping the space.
                PrintText(PrintArgs, Mid(rub, j, linewidth), L, T)
            End If

            linecount += 1
            j += linewidth + 1
            ' After the first line, later lines start at restart, which gives a hanging indent.
            If restart > 0 Then L = restart
        End While
        Return ""
    End Function

    Public Function TextHeight(ByRef PrintArgs As Object, ByRef rub As String) As Single
        Return MeasureText(PrintArgs, rub).Height
    End Function

    ''' <summary>
    ''' Centres text between Lstart and Lend at height Tdown. For example, Lstart=100 and Lend=300
    ''' with a width of 80 gives a left edge of 100+CInt(120/2)=160.
    ''' </summary>
    Public Sub centrePrint(ByRef e As Object, ByVal text As String, ByVal Lstart As Integer, _
                           ByVal Tdown As Integer, ByVal Lend As Integer, _
                           Optional ByVal redusesize As Integer = 0)
        Dim stextlen As Integer
        Dim stextleft As Integer
        Dim savedsize As Integer

        savedsize = PFontSize
        stextleft = Lend - Lstart
        stextlen = TextWidth(e, text)
        ' Text too wide for the span is placed as if it were 2 units narrower than the span, so it
        ' starts 1 unit in. The reduced font size applies only to drawing, because the width was
        ' already measured at the saved size.
        If stextlen > stextleft Then
            stextlen = stextleft - 2
            If redusesize > 0 Then PFontSize = redusesize
        End If
        stextlen = Lstart + CInt((stextleft - stextlen) / 2)
        PrintText(e, text, stextlen, Tdown)

        ' Restores the shared size so the reduction does not leak into later calls.
        PFontSize = savedsize

    End Sub

    Public Sub PrintPicture(ByRef PrintArgs As Object, ByRef picSource As PictureBox, _
            ByVal pLeft As Integer, ByVal pTop As Integer, _
            ByVal pWidth As Integer, ByVal pHeight As Integer)

        If picSource.Image Is Nothing Then
            Exit Sub
        Else
            ' The image is stretched to fill the given box, whatever its own proportions; with no
            ' image, nothing is drawn.
            PrintArgs.Graphics.DrawImage(picSource.Image, pLeft + alinex, pTop + aliney, pWidth, pHeight)
        End If
    End Sub

    ''' <summary>
    ''' Startup check that only warns. It reports when no printer is installed or when the default
    ''' printer's paper is not A4, and changes no settings.
    ''' </summary>
    Public Sub LoadPrinter()
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox("There are no Printers installed. The Program may not work properly without a Printer installed.", MsgBoxStyle.SystemModal, "No Printer installed")
        Else
            Dim psettings = New PrinterSettings()
            If psettings.DefaultPageSettings.PaperSize.Kind <> PaperKind.A4 Then
                MsgBox("Printer Paper Size is set to " & psettings.DefaultPageSettings.PaperSize.Kind.ToString & _
                                  " and should be set to A4 size for Bizz Wizz." & vbCr & " It is recommended that you fix this setting in the Windows Printer Settings before you continue.", _
                                  MsgBoxStyle.SystemModal, "Paper Size set incorrectly")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the number of copies to print: pCopies when no dialog is shown, the dialog's count
    ''' on OK, and 0 on cancel. It also offers to switch Doc to the requested paper kind.
    ''' </summary>
    Public Function PrinterSetup(ByVal Doc As PrintDocument, _
                        Optional ByVal ShowDialog As Boolean = False, _
                        Optional ByVal Landscape As Boolean = False, _
                        Optional ByVal PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4, _
                        Optional ByVal pCopies As Integer = 1) As Integer

        Dim Copies As Integer = pCopies
        On Error GoTo setuperr

        Doc.DefaultPageSettings.Landscape = Landscape
        If ShowDialog Then
            ' The dialog edits a temporary document rather than Doc. On OK, the choice is passed
            ' on only by making the chosen printer the Windows default.
            Dim testdoc = New PrintDocument
            Dim mDlg As PrintDialog = memoForm.PrintDialog1
            testdoc.DefaultPageSettings.Landscape = Landscape
            mDlg.Document = testdoc
            mDlg.PrinterSettings.Copies = Copies
            If mDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Copies = mDlg.PrinterSettings.Copies
                With mDlg.PrinterSettings
                    SetDefaultPrinter(.PrinterName)
                End With
            Else
                Copies = 0
            End If
            ' Detaches the temporary document so the shared dialog on memoForm does not keep a
            ' reference to it.
            mDlg.Document = Nothing
        End If
        If Doc.DefaultPageSettings.PaperSize.Kind <> PaperKind Then
            If MsgBox("Default Printer Paper Size is set to " & Doc.DefaultPageSettings.PaperSize.Kind.ToString & _
                     vbCr & "Do you wish to Temporarily Set it to A4?", MsgBoxStyle.YesNo, "Paper Size set incorrectly") = MsgBoxResult.Yes Then

                Dim i As Integer
                Dim num As Integer
                Dim paperInd As Integer
                paperInd = -1
                num = Doc.PrinterSettings.PaperSizes.Count
                ' Takes the first of the printer's paper sizes whose kind matches the requested
                ' one.
                For i = 0 To num - 1
                    If PaperKind = Doc.PrinterSettings.PaperSizes(i).Kind Then
                        paperInd = i
                        Exit For
                    End If
                Next
                Doc.DefaultPageSettings.PaperSize = Doc.PrinterSettings.PaperSizes(paperInd)
            End If
        End If
        Return Copies

setuperr:

        ' Any error in the setup shows this message and returns the copy count as it stood when
        ' the error occurred.
        MsgBox("Printer Paper Size can not be set!  Please Check if printer is set to A4 ", MsgBoxStyle.SystemModal, "Printer")

        Return Copies

    End Function

    'Hack Zone
    Public Class PrintGraphicsWrapper

        ''' <summary>
        ''' Wraps any graphics object so it can be passed where these routines expect an argument
        ''' with a Graphics property, for example when drawing to something other than a printed
        ''' page.
        ''' </summary>
        Public Sub New(ByVal Graphics As Object)
            Obj = Graphics
        End Sub

        Private Obj As Object
        Public ReadOnly Property Graphics() As Object
            Get
                Return Obj
            End Get
        End Property

    End Class

End Module
