' Holds the shared state and fixed-width record layouts of a multi-user memo system, plus the
' routines that read and write those records in random-access files. Each Structure mirrors one
' record on disk. The length passed as ln must equal that record's byte width, so that record n
' starts at offset (n-1)*ln. Loaders fill module-level buffers such as User0, memoaray0, memorec0,
' HEAD0, CompSetup0 and pinSetup0; callers then read or edit these and pass a typ code to the
' matching save routine. Every routine that opens a data file treats errors 70 and 75 as a lock
' held by someone else, sleeping a second and retrying before asking the user. Sorting relies on
' MemoRec.ToString reading the module-wide SortIndex that ArraySort sets.
#Disable Warning BC42016

Module MemoMod
    ''' <summary>
    ''' Holds 19 entries, 0 to 18, filled one record at a time by loadone with typ 5.
    ''' </summary>
    Public HEAD0(18) As head
    ''' <summary>
    ''' Record widths passed as ln: memoLn 1120 is the sum of MemoRec's fixed strings
    ''' (1+4+2+2+2+4+5+2+1+1+5+1000+48+43), and pinsetupln 500 is pinSetup's 19 four-character PINs
    ''' (76) plus 424 for the rest. memorec0 is the memo being saved and mtemprec0 a scratch record
    ''' used for probing and loading.
    ''' </summary>
    Public memorec0, mtemprec0 As MemoRec, memoaray0() As MemoRec, User0(50) As User, SortIndex As Integer, memoLn As Integer = 1120, pinsetupln As Integer = 500, compsetupln As Integer = 2048, utln As Integer = 1275
    ''' <summary>
    ''' Width of one User record: 2+14+50+4 = 70.
    ''' </summary>
    Public Userln As Integer = 70
    Public pinSetup0 As pinSetup
    Public LogoImage As System.Drawing.Bitmap
    Public CompSetup0 As CompSetup
    Public Utilfile0 As Utilfil
    ''' <summary>
    ''' i is shared, and LOADuser uses it as its loop counter, so its error message can show which
    ''' record it had reached.
    ''' </summary>
    Public i As Integer, k As Integer
    Public Rub As String
    <VBFixedString(5)> Public reci0 As String
    Public message1 As String
    Public H, doctype, pageNum, p, Tagread, sort, listindex, listArayNum, RecNum As Integer
    Public keysfind As String
    Public find As String 'list all names like this plus numbers
    Public memoendi As Integer
    Public keyrept As Integer
    Public NetPath As String   'path on network to programs
    <VBFixedString(2)> Public dateday0 As String
    <VBFixedString(2)> Public datemonth0 As String
    <VBFixedString(1)> Public datedash0 As String
    <VBFixedString(4)> Public dateyear0 As String
    Public memoPath As String   'path on drive to company stuff.
    Public computer As String   'computer name
    Public tagCompany As Integer  '1 Memo List showing  or Bizz name is showing 1
    Public bizName As String  'Bizz Name For 1 computer
    Public usernum As Integer


    ''' <summary>
    ''' Opens the file exclusively with record length ln, counts its records by rounding LOF/ln, and
    ''' for typ 4 fills User0(1..50). An empty file is seeded with 50 blank users numbered "01" to
    ''' "50". Those users are already in User0 once written, so endi comes back 0 and the read loop
    ''' is skipped. A non-empty file is always read as exactly 50 records, and other typ values only
    ''' size the file.
    ''' </summary>
    Public Sub LOADuser(ByVal openname As String, ByRef endi As Integer, ByVal typ As Integer, ByVal ln As Integer)
        'loads user file -openname path and name of file
        'endi-how large file is in records-will come back with more when done
        Dim e As Integer = 0
        i = 0
        On Error GoTo L0
        endi = 1 'so on bad load will still catch record 1
        ' File number 1 is also used by FindEmptyMemoRecAndSave, loadNoPath, loadone, savenopath
        ' and saveone, which all close it before returning, so none of them can run while another
        ' holds it open.
        FileOpen(1, openname, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.LockReadWrite, ln)
        ' Example: a 3500-byte file with ln 70 gives 50; a partial trailing record is rounded to
        ' the nearest whole count rather than cut off.
        endi = CInt(Format(LOF(1) / ln, "0"))
        If typ = 4 Then
            If endi = 0 Then
                For i = 1 To 50
                    ' Format zero-pads, so user 7 is stored as "07", matching the two-character
                    ' sender numbers kept in MemoRec.From0.
                    User0(i).userNum0 = Format(i, "00")
                    User0(i).username0 = Space(14)
                    User0(i).userEmail0 = Space(50)
                    User0(i).userpin0 = Space(4)
                    FilePut(1, User0(i), i)
                Next

            Else
                endi = 50
            End If
        End If

        For i = 1 To endi

            If typ = 4 Then FileGet(1, User0(i), i)
        Next
        FileClose(1)

        Exit Sub
L0:
        ' Errors 70 (permission denied) and 75 (path/file access error) mean another user holds
        ' the file. Resume re-runs the failing statement after a one-second sleep: five times
        ' silently, and on the sixth failure the user is asked.
        If Err.Number = 70 Or Err.Number = 75 Then
            Threading.Thread.Sleep(1000)
            e = e + 1
            If e = 6 Then
                Dim a As String = openname & " is " & Err.Description & " - " & Str(Err.Number)
                ' Retry resets the counter and re-runs the failing statement. Cancel falls
                ' through to the close-and-report path below.
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        ' Any other error, or Cancel, closes file 1 and returns endi 0 so the caller can tell the
        ' load failed.
        FileClose(1)
        MsgBox(openname & Str(i) & " Record could not be loaded " & Str(Err.Number) & Err.Description)

        endi = 0


    End Sub
    ''' <summary>
    ''' One 70-byte user slot; userNum0 is the two-digit number that memos store in From0 and that
    ''' indexes User0.
    ''' </summary>
    Public Structure User
        <VBFixedString(2)> Dim userNum0 As String
        <VBFixedString(14)> Dim username0 As String
        <VBFixedString(50)> Dim userEmail0 As String
        <VBFixedString(4)> Dim userpin0 As String
    End Structure
    ''' <summary>
    ''' Settings record holding ten backup name/path pairs of 25 and 100 characters; loadNoPath
    ''' reads it into Utilfile0 when typ is 2.
    ''' </summary>
    Public Structure Utilfil 'File 6 cat file
        <VBFixedString(1)> Dim EmgNum0 As String
        <VBFixedString(15)> Dim serialNum0 As String
        <VBFixedString(2)> Dim ComputerNum0 As String   'used for record #'s and backup nums for this computer
        <VBFixedString(1)> Dim OLDCompanyNum0 As String 'is actuly number after this one company num being used.
        <VBFixedString(1)> Dim windowsXP0 As String
        <VBFixedString(25)> Dim Bname10 As String 'backup name
        <VBFixedString(100)> Dim Bpath10 As String
        <VBFixedString(25)> Dim Bname20 As String
        <VBFixedString(100)> Dim Bpath20 As String
        <VBFixedString(25)> Dim Bname30 As String
        <VBFixedString(100)> Dim Bpath30 As String
        <VBFixedString(25)> Dim Bname40 As String
        <VBFixedString(100)> Dim Bpath40 As String
        <VBFixedString(25)> Dim Bname50 As String
        <VBFixedString(100)> Dim Bpath50 As String
        <VBFixedString(2)> Dim memoCompanyNum0 As String  'memo's company num  = /conum or changed by changecon
        <VBFixedString(2)> Dim CompanyNum0 As String  'company files
        <VBFixedString(25)> Dim Bname60 As String 'backup name
        <VBFixedString(100)> Dim Bpath60 As String
        <VBFixedString(25)> Dim Bname70 As String
        <VBFixedString(100)> Dim Bpath70 As String
        <VBFixedString(25)> Dim Bname80 As String
        <VBFixedString(100)> Dim Bpath80 As String
        <VBFixedString(25)> Dim Bname90 As String
        <VBFixedString(100)> Dim Bpath90 As String
        <VBFixedString(25)> Dim Bname100 As String
        <VBFixedString(100)> Dim Bpath100 As String
    End Structure

    ''' <summary>
    ''' One positioned, styled text item whose size, position, width and height are all kept as
    ''' text; loadone reads record rcnum into HEAD0(rcnum) when typ is 5.
    ''' </summary>
    Public Structure head
        <VBFixedString(100)> Dim textdata0 As String
        <VBFixedString(40)> Dim fontname0 As String
        <VBFixedString(20)> Dim colorname0 As String
        <VBFixedString(2)> Dim sizenum0 As String
        <VBFixedString(1)> Dim boldtype0 As String
        <VBFixedString(1)> Dim ittype0 As String
        <VBFixedString(1)> Dim underline0 As String
        <VBFixedString(6)> Dim toppos0 As String
        <VBFixedString(6)> Dim leftpos0 As String
        <VBFixedString(3)> Dim width0 As String
        <VBFixedString(3)> Dim height0 As String
        <VBFixedString(9)> Dim spare0 As String
    End Structure

    ''' <summary>
    ''' Returns a Color rather than the integer the runtime's own RGB gives; CByte raises an
    ''' overflow error for any component outside 0 to 255.
    ''' </summary>
    Public Function RGB(ByVal redn As Integer, ByVal greenn As Integer, ByVal bluen As Integer) As System.Drawing.Color

        Return System.Drawing.Color.FromArgb(CByte(redn), CByte(greenn), CByte(bluen))
    End Function
    Public Sub loaddate()
        ' Str$ puts a leading space on positive numbers, so LTrim removes it before padding: day 7
        ' gives " 7", then "7", then "07".
        dateday0 = Right$("0" & LTrim$(Str$(DateAndTime.Day(Now()))), 2)
        datemonth0 = Right$("0" & LTrim$(Str$(DateAndTime.Month(Now))), 2)
        datedash0 = "-"
        ' Str of a four-digit year also starts with a space, so four characters from position 2
        ' yield just the digits.
        dateyear0 = Mid(Str(DateAndTime.Year(Now())), 2, 4)
    End Sub
    ''' <summary>
    ''' The folder counts as valid only if it holds catnames.fil. A trailing backslash is added
    ''' first so that this test and later NetPath &amp; name joins form proper paths.
    ''' </summary>
    Public Sub LoadNetPath(ByVal pathnew As String)        'checks and loads a network for programs
        On Error GoTo L0

        pathnew = Trim(pathnew)
        If Right(pathnew, 1) <> "\" Then pathnew = pathnew & "\"
        Dim oFileInfo As IO.FileInfo
        oFileInfo = New IO.FileInfo(pathnew & "catnames.fil")
        ' A missing file does not exit here: control falls through to L0 and the same dialog shown
        ' for a runtime error.
        If oFileInfo.Exists = False Then
            NetPath = ""
        Else
            NetPath = pathnew
            If Trim(NetPath) = "" Then NetPath = CurDir() & "\"
            Exit Sub
        End If
L0:
        ' Reset closes every file opened with FileOpen before the dialog. No ends the whole
        ' program; Yes falls back to the current directory for this session only.
        Reset()
        If MsgBox(NetPath & vbCr & "Files were not found or Network not found. " & vbCr & "Press YES to fix or change" & vbCr & "Press NO to exit", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.SystemModal, Title:="Invalid Path or Network Path") <> MsgBoxResult.Yes Then End
        MsgBox("Network path has been set but not saved to the Bizz Wizz Folder " & vbCr & CurDir() & vbCr & "PLEASE Check Company Setups.", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
        NetPath = CurDir() & "\"
    End Sub

    ''' <summary>
    ''' Sorts elements start to last of arr in place by each element's ToString, which for MemoRec
    ''' depends on SortIndex. Keys are built for the whole array first; Array.Sort then reorders
    ''' keys and items together over the range only, using the default string comparer. SortIndex
    ''' stays set afterwards and affects any later MemoRec.ToString call.
    ''' </summary>
    Public Sub ArraySort(ByRef arr As Array, ByVal insortindex As Integer, ByVal start As Integer, ByVal last As Integer)

        'puts array in order from start to last using item number in structure by
        'SortIndex number
        Dim sortKeys As String()
        Dim topIndex As Integer
        Dim n As Integer
        ' Must be set before the keys are built, because MemoRec.ToString reads this global rather
        ' than a parameter.
        SortIndex = insortindex
        topIndex = UBound(arr, 1)
        ReDim sortKeys(topIndex)

        For n = 0 To topIndex
            sortKeys(n) = arr.GetValue(n).ToString
        Next

        ' Example: start 1 and last 40 sorts the 40 items from index 1, leaving index 0 and
        ' everything past 40 untouched. last must be within the array and no less than start - 1.
        Array.Sort(sortKeys, arr, start, last - start + 1, Nothing)


    End Sub

    ''' <summary>
    ''' Layout of one 1120-byte memo record. LOADmemoFile cuts these fields out of raw text at fixed
    ''' offsets (From0 at 21, description0 at 30, email0 at 1030, spare0 at 1078), so changing any
    ''' width here also means changing those offsets and memoLn.
    ''' </summary>
    Public Structure MemoRec 'records 500 maybe more later
        <VBFixedString(1)> Dim memotag0 As String         'tells just added 0=  added =1
        <VBFixedString(4)> Dim Recnum0 As String          'saved so has record number
        <VBFixedString(2)> Dim read0 As String            ' 00 means read any other number 
        <VBFixedString(2)> Dim day0 As String
        <VBFixedString(2)> Dim Month0 As String
        <VBFixedString(4)> Dim year0 As String
        <VBFixedString(5)> Dim time0 As String
        ''' <summary>
        ''' A value whose Val is 0, such as blanks or "00", marks the slot as free;
        ''' FindEmptyMemoRecAndSave and LOADmemoFile both test this.
        ''' </summary>
        <VBFixedString(2)> Dim From0 As String            'number of person it is from  usernumber
        <VBFixedString(1)> Dim memotype0 As String        'message=0  'question mark  = 1 'calender = 2
        <VBFixedString(1)> Dim urgent0 As String          '0=not urgent  1=urgent
        <VBFixedString(5)> Dim Account0 As String         'name or account num
        <VBFixedString(1000)> Dim description0 As String  'memo
        <VBFixedString(48)> Dim email0 As String          'email address
        <VBFixedString(43)> Dim spare0 As String


        ''' <summary>
        ''' Builds the sort key for ArraySort. Year, month and day are fixed width and zero-padded
        ''' as loaddate builds them, so plain string order is chronological, and Recnum0 breaks
        ''' ties. SortIndex 1 puts 2 - read0 first: "00" (read) becomes "2" and "01" becomes "1", so
        ''' unread memos sort ahead. 2, 5 and 6 group by sender, type or urgency; 4 uses only day
        ''' and time; 3, 7 and any other value use the plain date key.
        ''' </summary>
        Public Overrides Function ToString() As String
            If SortIndex > 0 And SortIndex < 8 Then
                If SortIndex = 1 Then
                    ToString = CStr(2 - CInt(read0)) & year0 & Month0 & day0 & time0 & Recnum0
                ElseIf SortIndex = 2 Then
                    ToString = From0 & year0 & Month0 & day0 & time0 & Recnum0
                ElseIf SortIndex = 3 Then
                    ToString = year0 & Month0 & day0 & time0 & Recnum0
                ElseIf SortIndex = 4 Then
                    ToString = day0 & time0
                ElseIf SortIndex = 5 Then
                    ToString = memotype0 & year0 & Month0 & day0 & time0 & Recnum0
                ElseIf SortIndex = 6 Then
                    ToString = urgent0 & year0 & Month0 & day0 & time0 & Recnum0
                ElseIf SortIndex = 7 Then
                    ToString = year0 & Month0 & day0 & time0 & Recnum0
                End If
            Else
                ToString = year0 & Month0 & day0 & time0 & Recnum0
            End If
        End Function

    End Structure


    ''' <summary>
    ''' 500-byte settings record made of 19 four-character PINs, mail settings and one-character
    ''' flags; loadone and saveone move it with typ 26.
    ''' </summary>
    Public Structure pinSetup
        <VBFixedString(4)> Dim pinMaster0 As String
        <VBFixedString(4)> Dim pinBackup0 As String
        <VBFixedString(4)> Dim pinUNins0 As String
        <VBFixedString(4)> Dim pinPhone0 As String
        <VBFixedString(4)> Dim pinDiary0 As String
        <VBFixedString(4)> Dim pinPrice0 As String
        <VBFixedString(4)> Dim pinOrder0 As String
        <VBFixedString(4)> Dim pinCredit0 As String
        <VBFixedString(4)> Dim pinPoint0 As String
        <VBFixedString(4)> Dim pinLedger0 As String
        <VBFixedString(4)> Dim pinInvoice0 As String
        <VBFixedString(4)> Dim pinChangeiv0 As String
        <VBFixedString(4)> Dim pinRemote0 As String
        <VBFixedString(4)> Dim pinChangeOrd0 As String
        <VBFixedString(4)> Dim pinChangePos0 As String
        <VBFixedString(4)> Dim pinChangeSk0 As String
        <VBFixedString(4)> Dim pinArchive0 As String
        <VBFixedString(4)> Dim pinPosSetup0 As String    'Pos perinter name and bc printer name
        <VBFixedString(4)> Dim pinwages0 As String

        <VBFixedString(1)> Dim SSL0 As String 'n used if port connection	smtp.gmail.com  465
        <VBFixedString(3)> Dim port0 As String   'used to send an email through gmail normally set to 25
        <VBFixedString(12)> Dim smtpPassword0 As String
        <VBFixedString(40)> Dim EmailAdd0 As String
        <VBFixedString(1)> Dim useOutlook0 As String
        <VBFixedString(2)> Dim user0 As String
        <VBFixedString(1)> Dim catsort0 As String  'sort catagory printing on open screen
        <VBFixedString(4)> Dim PhComPort0 As String
        <VBFixedString(6)> Dim PhBaudRate0 As String
        <VBFixedString(40)> Dim smtpUser0 As String
        <VBFixedString(1)> Dim GetContacts0 As String  'nettime=0 winsocstripchart =1 outlook = 2 username for gmail or sbcglobal
        <VBFixedString(50)> Dim EmailSMTP0 As String
        <VBFixedString(1)> Dim AcctCk0 As String
        <VBFixedString(1)> Dim NameCk0 As String
        <VBFixedString(1)> Dim InvoiceCk0 As String
        <VBFixedString(1)> Dim chekCk0 As String

        <VBFixedString(1)> Dim DesCk0 As String
        <VBFixedString(1)> Dim OrderCk0 As String
        <VBFixedString(1)> Dim RemitCk0 As String
        <VBFixedString(1)> Dim DepositCk0 As String  'limit 2 of them
        <VBFixedString(1)> Dim bknamCk0 As String
        <VBFixedString(1)> Dim AccNamCk0 As String
        <VBFixedString(1)> Dim BranchCk0 As String

        <VBFixedString(1)> Dim MaxList0 As String
        <VBFixedString(1)> Dim Maxheight0 As String
        <VBFixedString(1)> Dim scrollbut0 As String
        <VBFixedString(1)> Dim autoKeys0 As String
        <VBFixedString(1)> Dim keysOn0 As String
        <VBFixedString(1)> Dim letterheadnum0 As String
        <VBFixedString(1)> Dim autohideoff0 As String
        <VBFixedString(100)> Dim cloudDrive0 As String
        <VBFixedString(145)> Dim spare0 As String
    End Structure

    ''' <summary>
    ''' Per-computer display and backup options with ten backcompany flags; loadone and saveone move
    ''' it with typ 7.
    ''' </summary>
    Public Structure CompSetup
        <VBFixedString(1)> Dim AlwaysToolbar0 As String
        <VBFixedString(1)> Dim ChangeToToolbar0 As String
        <VBFixedString(4)> Dim leftToolbar0 As String
        <VBFixedString(2)> Dim BackDrive0 As String
        <VBFixedString(1)> Dim BackPictures0 As String
        <VBFixedString(1)> Dim BackDocman0 As String
        <VBFixedString(1)> Dim BackAuto0 As String
        <VBFixedString(5)> Dim BackTime0 As String
        <VBFixedString(1)> Dim backcopys0 As String
        <VBFixedString(1)> Dim backcompany10 As String
        <VBFixedString(1)> Dim backcompany20 As String
        <VBFixedString(1)> Dim backcompany30 As String
        <VBFixedString(1)> Dim backcompany40 As String
        <VBFixedString(1)> Dim backcompany50 As String
        <VBFixedString(5)> Dim memotop0 As String
        <VBFixedString(5)> Dim memoleft0 As String
        <VBFixedString(5)> Dim memotexthieght0 As String
        <VBFixedString(1)> Dim mailReadReceipt0 As String
        <VBFixedString(1)> Dim copyemail0 As String
        <VBFixedString(1)> Dim backcompany60 As String
        <VBFixedString(1)> Dim backcompany70 As String
        <VBFixedString(1)> Dim backcompany80 As String
        <VBFixedString(1)> Dim backcompany90 As String
        <VBFixedString(1)> Dim backcompany100 As String
        <VBFixedString(1)> Dim backsign40 As String 'also include doc numbers on backups
        <VBFixedString(1)> Dim doCloudBackup0 As String
        <VBFixedString(502)> Dim spare0 As String

    End Structure

    ''' <summary>
    ''' Starts the path exactly as given. Dispose only frees the Process object and leaves the
    ''' started program running. Any failure shows a message naming the path.
    ''' </summary>
    Public Sub loadprogramNoDir(ByVal program As String)
        Rub = program
        On Error GoTo L0
        Dim Proc As New System.Diagnostics.Process
        Proc.StartInfo.FileName = Rub
        Proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        Proc.Start()
        Proc.Dispose()
        Exit Sub
L0:
        On Error Resume Next
        MsgBox("PROGRAM FILE COULD NOT LOAD " & Rub)
    End Sub

    ''' <summary>
    ''' Saves memorec0 into the first free slot of the memo file under memoPath, returning its
    ''' record number in rcnum and the record count in endi. It scans with a shared read stream so
    ''' other users are not blocked, then reopens the file locked and re-reads the chosen slot. If
    ''' another computer filled that slot in between, the loop scans again. On success it also sets
    ''' memotag0 of record 1 to "1", marking that a memo was just added.
    ''' </summary>
    Public Sub FindEmptyMemoRecAndSave(ByVal openname As String, ByRef endi As Integer, ByRef rcnum As Integer, ByVal ln As Integer)
        Dim e As Integer = 0
        Dim oFileInfo As IO.FileInfo, fs1 As IO.FileStream, sr0 As IO.StreamReader, buffer As Char(), i As Integer
        While True
            On Error GoTo L0    'loads memo file 1-500 or more -openname path and name of file
            '                                       endi-how large file is in records-will come back with more when done

            endi = 1
            oFileInfo = New IO.FileInfo(memoPath & openname)
            If oFileInfo.Exists = False Then
                ' No file yet: record 1 is used, and the Random-mode open below creates the file.
                rcnum = 1
            Else
                fs1 = New IO.FileStream(memoPath & openname, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite, ln)
                endi = fs1.Length / ln
                sr0 = New IO.StreamReader(fs1)
                ReDim buffer(ln)
                rcnum = 0
                For i = 1 To endi
                    sr0.ReadBlock(buffer, 0, ln)
                    ' Characters 21-22 are From0, and Val of blanks or "00" is 0, so that slot is
                    ' free. Example: if records 1-12 have senders and record 13 is blank, rcnum is
                    ' 13.
                    If Val(Mid(buffer, 21, 2)) = 0 Then rcnum = i : Exit For
                Next
                ' No free slot: append after the last record, so a full 300-record file gives
                ' rcnum 301.
                If rcnum = 0 Then endi = endi + 1 : rcnum = endi
                ' This only warns; the save still goes ahead.
                If endi > 450 Then MsgBox("Memo list will be full soon please delete old Memos to make more room!", MsgBoxStyle.Critical)
                sr0 = Nothing
                fs1.Close()

            End If
            FileOpen(1, memoPath & openname, OpenMode.Random, , OpenShare.LockReadWrite, ln)
            FileGet(1, mtemprec0, rcnum)
            ' Re-check under the exclusive lock; a slot taken since the scan is left alone and the
            ' While loop rescans.
            If Val(mtemprec0.From0) = 0 Then  'mem is empty save current without saving array here
                ' The number is left-aligned in the four-character field, so 13 is stored as "13
                ' ".
                memorec0.Recnum0 = rcnum.ToString  'save memorec0 before getting to insp
                FilePut(1, memorec0, rcnum)
                FileGet(1, mtemprec0, 1)
                mtemprec0.memotag0 = "1"
                FilePut(1, mtemprec0, 1)
                FileClose(1)
                Exit While
            End If
            FileClose(1)

        End While
        Exit Sub
L0:
        ' Same lock retry as LOADuser: five silent one-second retries, then a Retry/Cancel prompt.
        ' Resume returns to the failing statement inside the loop.
        If Err.Number = 70 Or Err.Number = 75 Then        'file or segment locked , access denied
            Threading.Thread.Sleep(1000)
            e = e + 1
            If e = 6 Then
                Dim a As String = memoPath & openname & " is " & Err.Description & " - " & Str(Err.Number)
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        ' Releases whichever of the stream or file 1 is open before reporting; endi 0 tells the
        ' caller nothing was saved.
        sr0 = Nothing
        If fs1 IsNot Nothing Then
            fs1.Close()
        End If
        FileClose(1)
        MsgBox(memoPath & openname & Str(i) & " Record could not be loaded " & Err.Description)
        endi = 0

    End Sub

    ''' <summary>
    ''' Fills memoaray0 from index 1 upward with the in-use memos of the file under memoPath and
    ''' returns their count in memoEndi. A brief locked Random open sizes the file and, through the
    ''' retry handler, waits out another user's lock. The records are then streamed with sharing
    ''' allowed. The array gets 100 spare entries beyond the file's record count, or 501 entries
    ''' when the file is missing or empty.
    ''' </summary>
    Public Sub LOADmemoFile(ByVal openname As String, ByRef memoEndi As Integer, ByVal ln As Integer)
        'loads memo file 1-500 or more -openname path and name of file
        'endi-how large file is in records-will come back with more when done
        Dim fs As IO.FileStream, sr As IO.StreamReader, buffer As Char(), endi As Integer, searched As String
        Dim e As Integer = 0
        memoEndi = 0
        On Error GoTo L0
        If Not IO.File.Exists(memoPath & openname) Then
            ReDim memoaray0(500) : endi = 0
            Exit Sub
        End If
        FileOpen(2, memoPath & openname, OpenMode.Random, , OpenShare.LockReadWrite, ln)
        endi = CInt(Format(LOF(2) / ln, "0"))
        If endi = 0 Then
            ReDim memoaray0(500)
            FileClose(2) : Exit Sub
        End If
        FileClose(2)
        endi = 1
        fs = New IO.FileStream(memoPath & openname, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite, ln)
        endi = fs.Length / ln
        ' Index 0 stays unused because memoEndi counts from 1; endi + 100 leaves 100 spare entries
        ' past the last possible memo.
        ReDim memoaray0(endi + 100)
        sr = New IO.StreamReader(fs)
        ReDim buffer(ln)
        memoEndi = 0

        For i As Integer = 1 To endi
            sr.ReadBlock(buffer, 0, ln)
            ' Only records with a sender are kept, so free slots are skipped and memoEndi can be
            ' smaller than the record count.
            If Val(Mid(buffer, 21, 2)) > 0 Then
                If Trim(find) <> "" Then
                    ' With a search term in find, the whole raw record plus the sender's user name
                    ' is matched case-insensitively, so a name finds that user's memos even if the
                    ' text never mentions it. The sender number indexes User0, so it must not
                    ' exceed 50.
                    searched = buffer & User0(Val(Mid(buffer, 21, 2))).username0

                    If InStr(UCase(searched), UCase(find)) = 0 Then Continue For
                End If
                memoEndi = memoEndi + 1
                ' Each Mid start is the running sum of the earlier MemoRec widths; for example,
                ' description0 starts at 30 because the fields before it total 29 characters.
                memoaray0(memoEndi).memotag0 = Mid(buffer, 1, 1)
                memoaray0(memoEndi).Recnum0 = Mid(buffer, 2, 4)
                memoaray0(memoEndi).read0 = Mid(buffer, 6, 2)
                memoaray0(memoEndi).day0 = Mid(buffer, 8, 2)
                memoaray0(memoEndi).Month0 = Mid(buffer, 10, 2)
                memoaray0(memoEndi).year0 = Mid(buffer, 12, 4)
                memoaray0(memoEndi).time0 = Mid(buffer, 16, 5)
                memoaray0(memoEndi).From0 = Mid(buffer, 21, 2)
                memoaray0(memoEndi).memotype0 = Mid(buffer, 23, 1)
                memoaray0(memoEndi).urgent0 = Mid(buffer, 24, 1)
                memoaray0(memoEndi).Account0 = Mid(buffer, 25, 5)
                memoaray0(memoEndi).description0 = Mid(buffer, 30, 1000)
                memoaray0(memoEndi).email0 = Mid(buffer, 1030, 48)
                memoaray0(memoEndi).spare0 = Mid(buffer, 1078, 43)

            End If
        Next
        sr = Nothing
        fs.Close()
        Exit Sub
L0:
        ' Shorter retry budget than LOADuser: three silent one-second retries, then the prompt on
        ' the fourth failure.
        If Err.Number = 70 Or Err.Number = 75 Then        'file or segment locked , access denied
            Threading.Thread.Sleep(1000)
            e = e + 1
            If e = 4 Then
                Dim a As String = memoPath & openname & " is " & Err.Description & " - " & Str(Err.Number)
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        sr = Nothing

        If fs IsNot Nothing Then
            fs.Close()
        End If
        FileClose(2)
        ' memoEndi keeps the count reached, so the message shows how many memos were loaded before
        ' the failure.
        MsgBox(memoPath & openname & Str(memoEndi) & "OR a Record could not be loaded " & Err.Description)
        endi = 0
    End Sub

    ''' <summary>
    ''' Capitalises the first letter and every letter that follows a space, period or comma, then
    ''' appends one space; other letters keep their case. Example: "john smith,jr" becomes "John
    ''' Smith,Jr ". Text with fewer than two non-blank characters is simply upper-cased with the
    ''' space added, so "" gives " ".
    ''' </summary>
    Public Function BCaseF(ByVal textdata As String) As String
        Dim inscount As Integer
        If Trim(textdata).Length < 2 Then
            textdata = UCase(textdata & " ")
            Return textdata
        End If
        Mid(textdata, 1, 1) = UCase(Mid(textdata, 1, 1))
        For inscount = 2 To Len(textdata)
            If Mid(textdata, inscount - 1, 1) = " " Or Mid(textdata, inscount - 1, 1) = "." Or Mid(textdata, inscount - 1, 1) = "," Then
                Mid(textdata, inscount, 1) = UCase(Mid(textdata, inscount, 1))
            End If
        Next
        textdata = textdata & " "
        Return textdata
    End Function

    ''' <summary>
    ''' Simulates a held key on list. It sends keystr once, waits up to half a second while pumping
    ''' messages, then keeps resending until keyrept becomes 0. Only an event handler run during
    ''' DoEvents can clear keyrept, so the caller must arrange that or the loop does not end. The
    ''' timer is paused for the duration and re-enabled afterwards.
    ''' </summary>
    Public Sub keyRepeat(ByVal keystr As String, ByRef list As ListView, ByRef timer1 As Timer)
        If timer1 IsNot Nothing Then timer1.Enabled = False
        keyrept = 1
        list.Focus()
        My.Computer.Keyboard.SendKeys(keystr, True)
        Dim delay As Integer
        Dim sw = New System.Diagnostics.Stopwatch
        sw.Start()
        ' Waits for the initial 500 ms repeat delay unless keyrept is cleared first, in which case
        ' the resend loop below never runs.
        Do While sw.Elapsed.Milliseconds < 500
            Application.DoEvents()
            If keyrept = 0 Then Exit Do
        Loop
        sw.Reset()
        Application.DoEvents()
        While keyrept
            My.Computer.Keyboard.SendKeys(keystr, True)
            ' Busy loop used as the delay between repeated keystrokes; its length depends on
            ' processor speed.
            For delay = 1 To 20000000
            Next
            Application.DoEvents()
            list.Focus()
        End While
        If timer1 IsNot Nothing Then timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Opens help\helpfile under the current directory in a maximised window.
    ''' </summary>
    Public Sub loadhelp(ByVal helpfile As String)
        Rub = CurDir() & "\help\" & helpfile
        On Error GoTo L0
        Dim Proc As New System.Diagnostics.Process
        Proc.StartInfo.FileName = Rub
        Proc.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
        Proc.Start()
        Proc.Dispose()
        Exit Sub
L0:
        On Error Resume Next
        ' Where the shell opens no documents, as under Mono, xdg-open opens an existing page.
        If IO.File.Exists(Rub) And Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Rub.Replace("\", "/") & """")
        Else
            MsgBox("HELP FILES COULD NOT LOAD " & Rub)
        End If
    End Sub

    ''' <summary>
    ''' Like loadprogramNoDir, but the name is taken relative to the current directory, so it
    ''' depends on CurDir at the time of the call.
    ''' </summary>
    Public Sub loadprogram(ByVal program As String)
        Rub = CurDir() & "\" & program
        On Error GoTo L0
        Dim Proc As New System.Diagnostics.Process
        Proc.StartInfo.FileName = Rub
        Proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        Proc.Start()
        Proc.Dispose()
        Exit Sub
L0:
        On Error Resume Next
        MsgBox("PROGRAM FILE COULD NOT LOAD " & Rub)
    End Sub


    ''' <summary>
    ''' Reads record rcnum from a file given by full path into the buffer chosen by typ (2
    ''' Utilfile0, 3 mtemprec0, 4 User0(rcnum), 9 memorec0) and returns the record count in endi;
    ''' any other typ only counts. A missing file returns endi 0 without being created, unlike the
    ''' Random-mode opens elsewhere, which create it.
    ''' </summary>
    Public Sub loadNoPath(ByVal openname As String, ByRef endi As Integer, ByRef rcnum As Integer, ByVal typ As Integer, ByVal ln As Integer)
        Dim e As Integer = 0
        On Error GoTo L0
        If Not IO.File.Exists(openname) Then endi = 0 : Exit Sub
        FileOpen(1, openname, OpenMode.Random, , OpenShare.LockReadWrite, ln)
        endi = Val(Format(LOF(1) / ln, "0"))
        If typ = 2 Then FileGet(1, Utilfile0, rcnum)
        If typ = 3 Then FileGet(1, mtemprec0, rcnum)
        ' rcnum doubles as the User0 index, so it must be 1 to 50 here.
        If typ = 4 Then FileGet(1, User0(rcnum), rcnum)
        If typ = 9 Then FileGet(1, memorec0, rcnum)


        FileClose(1)
        Exit Sub
L0:
        If Err.Number = 70 Or Err.Number = 75 Then        'file or segment locked , access denied
            Threading.Thread.Sleep(1000)
            e = e + 1
            If e = 6 Then
                Dim a As String = openname & " is " & Err.Description & " - " & Str(Err.Number)
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        FileClose(1)
        endi = 0   ' so if endi(i) =0 can be used to see that a read did not take place at startup
        MsgBox(openname & " Record could not be loaded " & Str(Err.Number) & " - " & Err.Description)
    End Sub

    ''' <summary>
    ''' Same pattern for settings files under NetPath: typ 5 reads into HEAD0(rcnum), so rcnum must
    ''' be 1 to 18; typ 7 fills CompSetup0 and typ 26 fills pinSetup0. LoadNetPath must run first so
    ''' that NetPath ends in a backslash. Opening a missing file here creates it empty.
    ''' </summary>
    Public Sub loadone(ByVal openname As String, ByRef endi As Integer, ByRef rcnum As Integer, ByVal typ As Integer, ByVal ln As Integer)
        Dim e As Integer = 0
        On Error GoTo L0

        FileOpen(1, NetPath & openname, OpenMode.Random, , OpenShare.LockReadWrite, ln)  'change for netpath open name is only name with no directory path
        endi = Val(Format(LOF(1) / ln, "0"))
        If typ = 5 Then FileGet(1, HEAD0(rcnum), rcnum)
        If typ = 7 Then FileGet(1, CompSetup0, rcnum)
        If typ = 26 Then FileGet(1, pinSetup0, rcnum)

        FileClose(1)
        Exit Sub
L0:
        If Err.Number = 70 Or Err.Number = 75 Then        'file or segment locked , access denied
            Threading.Thread.Sleep(1000)
            e = e + 1
            ' Three silent retries, then a prompt that describes the file as read only.
            If e = 4 Then
                Dim a As String
                a = openname & " is  READ ONLY! " & Err.Description & " - " & Str(Err.Number)
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        FileClose(1)
        endi = 0
        ' so if endi(i) =0 can be used to see that a read did not take place at startup
        MsgBox(openname & " Record could not be loaded " & Str(Err.Number) & " - " & Err.Description, MsgBoxStyle.OkOnly)
    End Sub


    ''' <summary>
    ''' Writes the buffer chosen by typ (3 mtemprec0, 4 User0(rcnum), 9 memorec0) as record rcnum of
    ''' the file at the full path. endi is the record count before the write, so writing at endi + 1
    ''' appends and grows the file by one record.
    ''' </summary>
    Public Sub savenopath(ByVal openname As String, ByRef endi As Integer, ByRef rcnum As Integer, ByVal typ As Integer, ByVal ln As Integer)
        Dim e As Integer = 0
        On Error GoTo L0
        FileOpen(1, openname, OpenMode.Random, , OpenShare.LockReadWrite, ln)
        endi = Val(Format(LOF(1) / ln, "0"))
        If typ = 3 Then FilePut(1, mtemprec0, rcnum)
        If typ = 4 Then FilePut(1, User0(rcnum), rcnum)
        If typ = 9 Then FilePut(1, memorec0, rcnum)
        FileClose(1)
        Exit Sub
L0:
        If Err.Number = 70 Or Err.Number = 75 Then        'file or segment locked , access denied
            Threading.Thread.Sleep(1000)
            e = e + 1
            If e = 4 Then
                Dim a As String = openname & " is " & Err.Description & " - " & Str(Err.Number)
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        FileClose(1)
        endi = 0
        ' so if endi(i) =0 can be used to see that a read did not take place at startup

        MsgBox(openname & " Record could not be saved " & Str(Err.Number) & " - " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)


    End Sub

    ''' <summary>
    ''' Writes CompSetup0 (typ 7) or pinSetup0 (typ 26) as record rcnum of a settings file under
    ''' NetPath, creating the file if it is absent; other typ values open and close the file without
    ''' writing.
    ''' </summary>
    Public Sub saveone(ByVal openname As String, ByRef endi As Integer, ByRef rcnum As Integer, ByVal typ As Integer, ByVal ln As Integer)
        ' This sub is for adding a single record to end of file or replacing deleted record, if -1th record, record number indicated by record num(i) if -1
        Dim e As Integer = 0
        On Error GoTo L0

        FileOpen(1, NetPath & openname, OpenMode.Random, , OpenShare.LockReadWrite, ln)
        endi = Val(Format(LOF(1) / ln, "0"))
        If typ = 7 Then FilePut(1, CompSetup0, rcnum)
        If typ = 26 Then FilePut(1, pinSetup0, rcnum)

        FileClose(1)
        Exit Sub
L0:
        If Err.Number = 70 Or Err.Number = 75 Then        'file or segment locked , access denied
            Threading.Thread.Sleep(1000)
            e = e + 1
            If e = 4 Then
                Dim a As String = openname & " is " & Err.Description & " - " & Str(Err.Number)
                If MsgBox(a, MsgBoxStyle.RetryCancel + MsgBoxStyle.SystemModal, Title:="File locked") = MsgBoxResult.Retry Then
                    e = 0
                    Resume
                End If
            Else
                Resume
            End If
        End If
        ' On failure endi becomes 0 and a critical message is shown, while the in-memory buffer
        ' keeps the unsaved values.
        FileClose(1)
        endi = 0
        ' so if endi(i) =0 can be used to see that a read did not take place at startup

        MsgBox(openname & " Record could not be saved " & Str(Err.Number) & " - " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)


    End Sub
End Module
