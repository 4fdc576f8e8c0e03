Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the real form, joined as Sub Main joins it, against the private MariaDB that run.sh starts
' (its connection string comes in ADBRANCHES_CSTR). Each test makes the rows it needs.
Public Class BranchTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so every test reads this again. Tag, Sql and Rows
    ''' all use the same value.
    ''' </summary>
    Private ReadOnly ConnectionString As String = Environment.GetEnvironmentVariable("ADBRANCHES_CSTR")
    ''' <summary>
    ''' Open replaces this form and Dispose releases whichever one is current when the test ends.
    ''' </summary>
    Private f As ADBranches

    ''' <summary>
    ''' Builds the same tagged parameter string that the start-up test passes to the executable as
    ''' its only argument. From the access-flag test, the first character of access enables New and
    ''' the second enables Edit, so "0100" allows Edit only.
    ''' </summary>
    Private Function Tag(ByVal access As String) As String
        Return "<CTYPE>MYSQL</CTYPE><CSTR>" & ConnectionString & "</CSTR><CID>1</CID><BID>1</BID><UID>ADMIN</UID>" &
            "<MDES>Branch Locations</MDES><ACCESS>" & access & "</ACCESS>"
    End Function

    Private Sub Sql(ByVal statement As String)
        ' Exec_SQL returns an empty string on success, so any error text fails the assertion and
        ' shows up in its message.
        Assert.Equal("", Exec_SQL("MYSQL", ConnectionString, statement))
    End Sub

    ' Each row is "code,'name',targvalue,iscancel".
    Private Sub Seed(ByVal ParamArray rows() As String)
        ' The table is cleared first, so a test sees exactly the rows it lists. Calling Seed()
        ' with no arguments leaves the table empty.
        Sql("delete from adbranches")
        For Each row In rows
            ' Each row is spliced in unchanged, so text values carry their own quotes and any
            ' embedded quote must be doubled, as in 'Kings'' Cross'.
            Sql("insert into adbranches(brancode,brandesc,targvalue,iscancel) values(" & row & ")")
        Next
    End Sub

    Private Function Rows(ByVal query As String) As DataRowCollection
        ' Reads straight from the database, so tests can check what a save actually wrote,
        ' independent of what the form shows.
        Return GetData("MYSQL", ConnectionString, query).Rows
    End Function

    ''' <summary>
    ''' The default "1111" sets every flag. Para2Var and InitComp run before the form is
    ''' constructed, so the globals they set are already in place when it is built and shown.
    ''' </summary>
    Private Sub Open(Optional ByVal access As String = "1111")
        Para2Var(Tag(access))
        InitComp()
        f = New ADBranches
        f.Show()
        ' Pumps pending messages so work queued by showing the form is handled before the test
        ' inspects any control.
        Application.DoEvents()
    End Sub

    Private Function GridCodes() As String
        ' Skips the grid's blank new-row placeholder and joins the BranchId cells. For example,
        ' rows with codes 1 and 3 give "1,3".
        Return String.Join(",", f.GridFind.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("BranchId").Value))
    End Function

    Private Sub DoubleClickRow(ByVal row As Integer)
        ' CellDoubleClick has no public trigger, so the protected OnCellDoubleClick is invoked by
        ' reflection with column 1 and the given row, as a user's double-click would raise it.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(f.GridFind, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    ' Runs act while a timer closes every message box it shows; returns their texts.
    Private Function Messages(ByVal act As Action) As String
        Dim shown As String = ""
        ' A shown message box blocks act until it is closed. The timer ticks every 200 ms, and on
        ' each tick any open form other than f is read and closed.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each box In Application.OpenForms.OfType(Of Form).Where(Function(x) x IsNot f).ToArray()
                                       ' Texts are appended with no separator, so two boxes in one
                                       ' act come back as a single joined string.
                                       shown &= box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                                       ' Closing the box lets the blocked handler inside act
                                       ' resume.
                                       box.Close()
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        ' An empty result means no box appeared, which the save tests use to assert success.
        Return shown
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pumping messages after disposal keeps one test's form from lingering into the next.
        If f IsNot Nothing Then f.Dispose()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Start_ShowsCompanyUserAndConnectionInTitleAndStatusBar()
        Sql("delete from adcompany")
        Sql("insert into adcompany(compcode,compname) values(1,'Acme Trading')")
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ADBRANCHES.exe")
        ' Runs the built executable under mono with the tag as its argument, the way it is
        ' normally launched.
        Using p = Process.Start("mono", """" & exe & """ """ & Tag("1111") & """")
            ' timeout caps the search at 30 seconds, and xdotool exits with 0 only if a window's
            ' title matches the whole pattern. The title is expected to combine the menu
            ' description, the seeded company name and the user, ending right after "Ver. ".
            Dim found = Process.Start("timeout", "30 xdotool search --sync --name ""^Branch Locations @ Acme Trading \(ADMIN\) Ver\. $""")
            found.WaitForExit()
            ' The process is killed before the assertion, so a failed search still leaves nothing
            ' running.
            p.Kill()
            Assert.Equal(0, found.ExitCode)
        End Using
        ' These globals are set before Open so the status bar picks them up with its "Connection:
        ' " and "R:" prefixes.
        sConnName = "adbranches"
        sRelDTTM = "20261214 10:00"
        Open()
        Assert.Equal("Connection: adbranches", f.ToolStripLabel1.Text)
        Assert.Equal("R:20261214 10:00", f.ToolStripLabel4.Text)
    End Sub

    <Fact>
    Public Sub List_ShowsActiveBranchesByCode()
        ' The rows are inserted out of order. An iscancel of 0 or null lists a row and 1 hides it,
        ' so only codes 1 and 3 appear, sorted by code.
        Seed("3,'Gamma',30,0", "1,'Alpha',10,null", "2,'Beta',20,1")
        Open()
        Assert.Equal({"BranchId", "BranchName", "TargValue"}, f.GridFind.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
        Assert.Equal("1,3", GridCodes())
        Assert.Equal("Alpha", f.GridFind.Rows(0).Cells("BranchName").Value)
    End Sub

    <Fact>
    Public Sub Find_NarrowsListToNamesContainingText()
        Seed("1,'Karachi North',0,0", "2,'Lahore',0,0", "3,'Karachi South',0,0")
        Open()
        ' Setting the text alone refilters with no click. Matching ignores case, since "karachi"
        ' finds "Karachi North".
        f.FindStr.Text = "karachi"
        Assert.Equal("1,3", GridCodes())
        ' Seed replaces every row, so seeing only code 4 after Find_Now proves the button queries
        ' the database again rather than filtering the old list.
        Seed("4,'Karachi East',0,0")
        f.Find_Now.PerformClick()
        Assert.Equal("4", GridCodes())
    End Sub

    <Fact>
    Public Sub DoubleClick_LoadsEveryField()
        Seed()
        ' Inserted by column position rather than through Seed, so every field holds a distinct
        ' value the load can be checked against.
        Sql("insert into adbranches values(4,'Main','1 Mall Rd','042-1','0300-1','main@acme.example','Lahore'," &
            "'Pakistan','POS9','PKR','NTN-77',1500.5,0,'ADMIN','20260101 09:00',null,null)")
        Open()
        DoubleClickRow(0)
        Assert.Equal({"4", "Main", "1 Mall Rd", "042-1", "0300-1", "main@acme.example", "Lahore", "Pakistan", "POS9", "PKR", "NTN-77", "1500.5"},
                     {f.brancode.Text, f.brandesc.Text, f.address.Text, f.telno.Text, f.mobileno.Text, f.emailid.Text, f.city.Text,
                      f.country.Text, f.fbrposid.Text, f.brancurrency.Text, f.taxregno.Text, f.targvalue.Text})
        Assert.False(f.isCancel.Visible)
        Assert.True(f.cmdEdt.Enabled)
    End Sub

    <Fact>
    Public Sub NextAndPrevious_StepThroughCodesIncludingCancelled()
        ' From a fresh form, Next lands on the lowest code. It then steps 1, 2, 5, skipping the
        ' gap and including cancelled code 2, which shows the banner and disables Edit.
        Seed("1,'Alpha',0,0", "2,'Beta',0,1", "5,'Epsilon',0,0")
        Open()
        f.cmdNext.PerformClick()
        Assert.Equal("Alpha", f.brandesc.Text)
        f.cmdNext.PerformClick()
        Assert.Equal("2", f.brancode.Text)
        Assert.True(f.isCancel.Visible)
        Assert.Equal("* CANCELLED *", f.isCancel.Text)
        Assert.False(f.cmdEdt.Enabled)
        f.cmdNext.PerformClick()
        Assert.Equal("Epsilon", f.brandesc.Text)
        f.cmdPrev.PerformClick()
        Assert.Equal("Beta", f.brandesc.Text)
    End Sub

    <Fact>
    Public Sub NewAndSave_InsertsNextCodeWithEveryField()
        Seed()
        Open()
        f.cmdNew.PerformClick()
        f.brandesc.Text = "First"
        ' On an empty table the first save takes code 1. The second New then clears the fields and
        ' its save takes code 2.
        Assert.Equal("", Messages(Sub() f.cmdSav.PerformClick()))
        f.cmdNew.PerformClick()
        Assert.Equal("", f.brandesc.Text)
        f.brandesc.Text = "Second"
        f.address.Text = "2 Canal Rd"
        f.city.Text = "Multan"
        f.targvalue.Text = "250"
        Assert.Equal("", Messages(Sub() f.cmdSav.PerformClick()))
        ' Timestamps are stored as 14 characters, the length of a value such as "20260101 09:00".
        Dim saved = Rows("select brancode,brandesc,address,city,targvalue,iscancel,entruser,length(entrdttm) from adbranches order by brancode")
        Assert.Equal(2, saved.Count)
        Assert.Equal(1, CInt(saved(0)("brancode")))
        Assert.Equal({"2", "Second", "2 Canal Rd", "Multan", "250", "0", "ADMIN", "14"}, saved(1).ItemArray.Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub EditAndSave_UpdatesSameRowDroppingQuotesKeepingBackslashes()
        Seed("7,'Old Name',0,0")
        Sql("update adbranches set entruser='CLERK' where brancode=7")
        Open()
        DoubleClickRow(0)
        f.cmdEdt.PerformClick()
        ' The quote is dropped and the backslash kept on save, giving "St. Johns\East".
        f.brandesc.Text = "St. John's\East"
        ' Typing in the find box keeps the edited branch, and a failed save (here an unknown
        ' database) leaves no error behind to skip the next one.
        f.FindStr.Text = "Old"
        ' Pointing dsnCompStr at a database that does not exist makes this save fail with a
        ' message naming it. The retry below must then succeed silently.
        dsnCompStr = ConnectionString & ";Database=none"
        Assert.Contains("none", Messages(Sub() f.cmdSav.PerformClick()))
        dsnCompStr = ConnectionString
        Assert.Equal("", Messages(Sub() f.cmdSav.PerformClick()))
        Dim saved = Rows("select brancode,brandesc,entruser,updtuser,length(updtdttm) from adbranches")
        Assert.Equal(1, saved.Count)
        ' A single row with entruser still CLERK and updtuser ADMIN shows the save updated the row
        ' rather than inserting a new one.
        Assert.Equal({"7", "St. Johns\East", "CLERK", "ADMIN", "14"}, saved(0).ItemArray.Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub Undo_DropsTypedTextAndReturnsToBrowsing()
        Seed("3,'Kept',0,0")
        Open()
        DoubleClickRow(0)
        f.cmdEdt.PerformClick()
        f.brandesc.Text = "Typed"
        f.cmdRev.PerformClick()
        ' Undo resets the code to 0 and empties the fields, while the stored row keeps its old
        ' name.
        Assert.Equal({"0", ""}, {f.brancode.Text, f.brandesc.Text})
        Assert.Equal({True, False, False}, {f.cmdNew.Enabled, f.cmdEdt.Enabled, f.cmdSav.Enabled})
        Assert.Equal("Kept", Rows("select brandesc from adbranches")(0)(0))
    End Sub

    <Fact>
    Public Sub AccessFlags_EnableNewAndEdit()
        Seed("1,'Alpha',0,0")
        Open("0100")
        Assert.False(f.cmdNew.Enabled)
        DoubleClickRow(0)
        Assert.True(f.cmdEdt.Enabled)
        ' The form is disposed before reopening with other flags, so only one form is open at a
        ' time.
        f.Dispose()
        Open("1000")
        DoubleClickRow(0)
        Assert.Equal({True, False}, {f.cmdNew.Enabled, f.cmdEdt.Enabled})
    End Sub

    <Fact>
    Public Sub EnterInTextBox_MovesToNextFieldOtherKeysHandedOn()
        Seed()
        Open()
        f.cmdNew.PerformClick()
        ' A unique title lets xdotool find and focus exactly this window.
        f.Text = "EnterTest"
        Application.DoEvents()
        Process.Start("xdotool", "search --sync --name ^EnterTest$ windowfocus --sync").WaitForExit()
        f.brandesc.Focus()
        ' Keys reach ProcessCmdKey only inside the form's own message loop, so the keys are typed
        ' and checked from a timer while Application.Run turns it.
        Dim ticks = 0, seen = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ticks += 1
                               ' The first tick types x and Return. The check waits until the
                               ' sixth tick, about 1.2 seconds later, so both keys are handled
                               ' first.
                               If ticks = 1 Then Process.Start("xdotool", "key x Return").WaitForExit()
                               If ticks < 6 Then Return
                               seen = f.brandesc.Text & "|" & f.ActiveControl.Name
                               t.Stop()
                               f.Close()
                           End Sub
        t.Start()
        Application.Run(f)
        ' "x|address" means x went into the name box and Return moved focus to the next field
        ' instead of being typed.
        Assert.Equal("x|address", seen)
    End Sub

    <Fact>
    Public Sub CloseAndExit_CloseTheForm()
        Seed()
        Open()
        f.cmdExt.PerformClick()
        Assert.True(f.IsDisposed)
        Open()
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>
    ''' dup and dup2 from libc work on raw file descriptors, and descriptor 1 is the process's
    ''' standard output.
    ''' </summary>
    <DllImport("libc")> Private Shared Function dup(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function dup2(ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    End Function

    <Fact>
    Public Sub WebLink_OpensSiteInBrowser()
        Seed()
        Open()
        Dim log = IO.Path.GetTempFileName()
        Using out As New IO.FileStream(log, IO.FileMode.Open)
            Dim saved = dup(1)
            ' Standard output is pointed at the temp file, so whatever the link click writes
            ' there, including output from a child process that inherits it, lands in the log.
            dup2(out.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                f.ToolStripLabel2.PerformClick()
            Finally
                ' Restored in Finally, so a throwing click cannot leave standard output redirected
                ' for later tests.
                dup2(saved, 1)
            End Try
        End Using
        ' Polls for up to five seconds, since the output may arrive after the click returns.
        For i = 1 To 50
            If IO.File.ReadAllText(log) <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("IEXPLORE.EXE: www.garriReltech.example", IO.File.ReadAllText(log).Trim())
        Assert.True(f.ToolStripLabel2.LinkVisited)
    End Sub

    <Fact>
    Public Sub GetElement_ReadsTextBetweenTags()
        ' A missing tag and an empty element both give "". Matching ignores case, and any pair of
        ' delimiters works, not only tags.
        Dim formTag = "<UID>ADMIN</UID><YID></YID>"
        Assert.Equal("ADMIN", GetElement(formTag, "<UID>", "</UID>"))
        Assert.Equal("", GetElement(formTag, "<MDES>", "</MDES>"))
        Assert.Equal("", GetElement(formTag, "<YID>", "</YID>"))
        Assert.Equal("ADMIN", GetElement(formTag, "<uid>", "</Uid>"))
        Assert.Equal("2", GetElement("a=1;b=2;", "b=", ";"))
    End Sub

    <Fact>
    Public Sub Save_WithEmptyNameWarnsAndSavesNothing()
        Seed()
        Open()
        f.cmdNew.PerformClick()
        ' A name of only spaces counts as empty. Nothing is saved and Save stays enabled so the
        ' name can be corrected.
        f.brandesc.Text = "   "
        Assert.Equal("Branch Name not properly entered!", Messages(Sub() f.cmdSav.PerformClick()))
        Assert.Equal(0, Rows("select * from adbranches").Count)
        Assert.True(f.cmdSav.Enabled)
    End Sub

    <Fact>
    Public Sub Find_WithQuoteInTextMatchesWithoutError()
        Seed("1,'Kings'' Cross',0,0", "2,'Kingston',0,0")
        Open()
        ' Typing a quote in the find box must raise no error box. "s' C" should match only "Kings'
        ' Cross".
        Assert.Equal("", Messages(Sub() f.FindStr.Text = "s' C"))
        Assert.Equal("1", GridCodes())
    End Sub

    <Fact>
    Public Sub Previous_AtLowestCodeKeepsIt()
        Seed("2,'Beta',0,0", "4,'Delta',0,0")
        Open()
        f.cmdNext.PerformClick()
        ' Previous from the lowest code stays on code 2 rather than clearing or wrapping.
        f.cmdPrev.PerformClick()
        Assert.Equal({"2", "Beta"}, {f.brancode.Text, f.brandesc.Text})
    End Sub
End Class
