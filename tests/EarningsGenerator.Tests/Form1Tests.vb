<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test shows its own Form1, which reads the resources.resx beside the test's assemblies.
' Form1 is disposed, never closed: closing ends the process through KillApp, so the jobs that end
' the program run it as a child process, driven by xdotool.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random temp folder.
    ''' Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Each line is one argument the browser script received, appended in the order that xdg-open
    ''' handed them on.
    ''' </summary>
    Private ReadOnly strOpenedLog As String = Path.Combine(strFolder, "opened.log")
    Private ReadOnly strResxFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "resources.resx")
    ''' <summary>
    ''' The resx text as it stood before the test, so that Dispose can write it back after a test
    ''' edits or deletes the file.
    ''' </summary>
    Private ReadOnly strResx As String = File.ReadAllText(strResxFile)
    Private frm As Form1

    Public Sub New()
        Directory.CreateDirectory(strFolder)
        ' With no desktop and no default applications, xdg-open hands links and files to $BROWSER,
        ' here a script that records them.
        Dim strBrowser = Path.Combine(strFolder, "browser.sh")
        ' The script appends its first argument to opened.log. The single quotes keep the log path
        ' as one word for the shell.
        File.WriteAllText(strBrowser, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & strOpenedLog & "'" & vbLf)
        ' WriteAllText sets no execute bit, so chmod runs and is waited for before any test can
        ' trigger xdg-open.
        Process.Start("chmod", "+x """ & strBrowser & """").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", strBrowser)
        ' With all four XDG variables pointed at the temp folder, xdg-open finds no configured
        ' handler. The same folder also becomes the data home where the template test looks.
        For Each strName In {"XDG_DATA_HOME", "XDG_DATA_DIRS", "XDG_CONFIG_HOME", "XDG_CONFIG_DIRS"}
            Environment.SetEnvironmentVariable(strName, strFolder)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The events let the disposed windows go, so that they hold nothing that a child process needs.
        If frm IsNot Nothing Then frm.Dispose() : Application.DoEvents()
        ' The recursive delete also removes the browser script, the log and any template that was
        ' extracted.
        Directory.Delete(strFolder, True)
        ' The resx is written back last, so a test that deleted or rewrote it cannot affect the
        ' next test.
        File.WriteAllText(strResxFile, strResx)
    End Sub

    Private Sub ShowForm()
        frm = New Form1
        frm.Show()
        ' Handles the messages queued by Show before the test reads the form.
        Application.DoEvents()
    End Sub

    ' Runs the trigger; the modal dialog it opens gets the action from a timer that ticks inside the
    ' dialog's loop. Returns whether the action closed the dialog: one still open is closed after.
    Private Function WithDialog(trigger As Action, action As Action(Of Form)) As Boolean
        Dim blnActed As Boolean
        Dim blnForced As Boolean
        Using tmr As New Timer With {.Interval = 300}
            AddHandler tmr.Tick, Sub()
                                     ' The last open modal form is taken as the dialog. A tick
                                     ' that finds no modal form does nothing, for example before
                                     ' the trigger has opened one.
                                     Dim dlg = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                     If dlg Is Nothing Then Return
                                     ' A later tick that still finds a modal form means the action
                                     ' left it open. It is closed here so that the trigger can
                                     ' return, and blnForced records that.
                                     If blnActed Then
                                         blnForced = True
                                         dlg.Close()
                                     Else
                                         blnActed = True
                                         action(dlg)
                                     End If
                                 End Sub
            tmr.Start()
            trigger()
        End Using
        ' If the action closes the dialog on the first tick, this returns True. If the action
        ' leaves it open, the next tick closes it and this returns False. If no dialog ever
        ' appears, it also returns False.
        Return blnActed And Not blnForced
    End Function

    ' The text of the message box that the trigger shows, or Nothing.
    Private Function MessageOf(trigger As Action) As String
        Dim strMessage As String = Nothing
        WithDialog(trigger, Sub(dlg)
                                ' The text is read through the message box form's non-public
                                ' msgbox_text field. Closing the dialog here makes WithDialog
                                ' return True.
                                strMessage = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
                                dlg.Close()
                            End Sub)
        ' Stays Nothing when no modal dialog appeared before the trigger returned.
        Return strMessage
    End Function

    ' What xdg-open handed on, once it has handed on intCount items.
    Private Function Opened(intCount As Integer) As String()
        Dim strLines As String() = {}
        ' Polls at most 100 times, 200 ms apart, for about 20 seconds in all, because the script
        ' runs in another process and may not have written yet.
        For i = 1 To 100
            If File.Exists(strOpenedLog) Then strLines = File.ReadAllLines(strOpenedLog)
            If strLines.Length >= intCount Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' Can hold fewer than intCount lines when the wait runs out, so callers read it with
        ' ElementAtOrDefault or FirstOrDefault.
        Return strLines
    End Function

    ' Starts the program, lets xdotool act on its windows, one call after the other, and returns
    ' its exit code, or Nothing when it did not end.
    Private Function RunProgram(ParamArray strXdotoolCalls As String()) As Integer?
        Dim strExe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EarningsGenerator.exe")
        Using prc = Process.Start(New ProcessStartInfo("mono", """" & strExe & """") With {.UseShellExecute = False})
            For Each strXdotool In strXdotoolCalls
                Using xdo = Process.Start("xdotool", strXdotool)
                    ' Each xdotool call gets 30 seconds and is then killed, so a window that never
                    ' appears cannot hang the test. The next call still runs.
                    If Not xdo.WaitForExit(30000) Then xdo.Kill()
                End Using
            Next
            ' Nothing, rather than an exit code, tells the caller that the program was still
            ' running after 30 seconds and was killed.
            If prc.WaitForExit(30000) Then Return prc.ExitCode
            prc.Kill()
            Return Nothing
        End Using
    End Function

    <Fact>
    Public Sub Start_ShowsTitleAndBannersAndExtractsTheTemplate()
        ' The template goes to the user's own data folder ($XDG_DATA_HOME), where no other user's copy
        ' is in the way.
        Dim strTemplate = Path.Combine(strFolder, "Earnings Generator", "Earnings Generator Template.txt")
        ' The resx is rewritten before ShowForm, so the asserted title shows that the form reads
        ' this value at load time.
        File.WriteAllText(strResxFile, strResx.Replace("<value>Earnings Generator</value>", "<value>Title from txtName</value>"))
        ShowForm()
        Assert.Equal("Title from txtName", frm.Text)
        For Each pic In {frm.picLeftAd, frm.picRightAd, frm.picBottomAd}
            Assert.True(pic.Visible)
            Assert.NotNull(pic.Image)
        Next
        ' The extracted template is recognised by its %DOMAIN% placeholder.
        Assert.Contains("%DOMAIN%", File.ReadAllText(strTemplate))
    End Sub

    <Fact>
    Public Sub Start_WithoutResx_SaysSoAndEnds()
        ' Dispose writes the resx back, so later tests see it again.
        File.Delete(strResxFile)
        ' xdotool waits for a window titled exactly Error, focuses it and presses Return to
        ' dismiss it. An exit code of 0 means the program then ended by itself.
        Assert.Equal(0, RunProgram("search --sync --name ^Error$ windowfocus --sync key Return"))
    End Sub

    <Theory>
    <InlineData(False, False, False)>
    <InlineData(False, False, True)>
    <InlineData(False, True, False)>
    <InlineData(False, True, True)>
    <InlineData(True, False, False)>
    <InlineData(True, False, True)>
    <InlineData(True, True, False)>
    <InlineData(True, True, True)>
    Public Sub Banners_FollowTheirFlags_AndTheWindowFitsWhatIsShown(blnLeft As Boolean, blnRight As Boolean, blnBottom As Boolean)
        Dim strFlags = strResx
        For Each flag In {("chkInsertLeftAd", blnLeft), ("chkInsertRightAd", blnRight), ("chkInsertBottomAd", blnBottom)}
            ' Group 1 keeps the name attribute up to the value tag, and only a True value is
            ' swapped. False cases write False, and True cases write True back unchanged.
            strFlags = Regex.Replace(strFlags, "(name=""" & flag.Item1 & """[^>]*>\s*<value>)True", "${1}" & flag.Item2)
        Next
        File.WriteAllText(strResxFile, strFlags)
        ShowForm()

        Assert.Equal({blnLeft, blnRight, blnBottom}, {frm.picLeftAd.Visible, frm.picRightAd.Visible, frm.picBottomAd.Visible})
        ' The main panel counts as well, so the checks also cover how it fits beside whichever
        ' banners are shown.
        Dim shown = New Control() {frm.pnlMain, frm.picLeftAd, frm.picRightAd, frm.picBottomAd}.Where(Function(c) c.Visible).ToList()
        For Each ctl In shown
            ' Width and Height are the window's outer size, so each visible control must lie
            ' within it.
            Assert.True(ctl.Left >= 0 And ctl.Right <= frm.Width And ctl.Bottom <= frm.Height, ctl.Name & " lies outside the window")
            For Each other In shown.Where(Function(c) c IsNot ctl)
                ' IntersectsWith is false for rectangles that only touch, so controls that sit
                ' edge to edge pass.
                Assert.False(ctl.Bounds.IntersectsWith(other.Bounds), ctl.Name & " overlaps " & other.Name)
            Next
        Next
        ' No empty band is left where a hidden banner stood.
        Assert.InRange(frm.Width - shown.Max(Function(c) c.Right), 0, 50)
        ' The outer size includes borders and the title bar, so a window that fits exactly still
        ' leaves a margin. The ranges allow for that margin.
        Assert.InRange(frm.Height - shown.Max(Function(c) c.Bottom), 0, 60)
    End Sub

    <Fact>
    Public Sub BannerClick_HandsItsLinkToTheShell()
        ShowForm()
        ' OnClick is protected on Control, so it is invoked by reflection to raise Click as a
        ' user's click would.
        Dim onClick = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim banners = {(frm.picLeftAd, "https://example.com/left"), (frm.picRightAd, "https://example.com/right"), (frm.picBottomAd, "https://example.com/bottom")}
        For i = 0 To banners.Length - 1
            onClick.Invoke(banners(i).Item1, {EventArgs.Empty})
            ' Opened(i + 1) waits for the i-th link, so the links must arrive in order, one for
            ' each click.
            Assert.Equal(banners(i).Item2, Opened(i + 1).ElementAtOrDefault(i))
        Next
    End Sub

    <Fact>
    Public Sub Generate_FillsTheTemplate()
        ShowForm()
        frm.txtTodaysDate.Text = "15 December 2026"
        frm.txtDomainName.Text = "example.org"
        frm.txtEmailAddress.Text = "owner@example.org"
        ' PerformClick runs the handler synchronously, so txtResult is already filled when the
        ' asserts run.
        frm.btnGenerate.PerformClick()
        Assert.StartsWith("EARNINGS DISCLAIMER", frm.txtResult.Text)
        Assert.Contains("Last updated: 15 December 2026", frm.txtResult.Text)
        Assert.Contains("offered on example.org accurately", frm.txtResult.Text)
        Assert.Contains("sent to owner@example.org.", frm.txtResult.Text)
        ' No percent sign may remain, so every placeholder in the template must have been
        ' replaced.
        Assert.DoesNotContain("%", frm.txtResult.Text)
    End Sub

    <Theory>
    <InlineData("txtTodaysDate", "Please enter the date and try again.")>
    <InlineData("txtDomainName", "Please enter the domain and try again.")>
    <InlineData("txtEmailAddress", "Please enter the email address and try again.")>
    Public Sub Generate_RefusesABlankField(strField As String, strMessage As String)
        ShowForm()
        For Each txt In {frm.txtTodaysDate, frm.txtDomainName, frm.txtEmailAddress}
            ' Spaces are used rather than an empty string, so a field that holds only whitespace
            ' must count as blank.
            txt.Text = If(txt.Name = strField, "   ", "filled")
        Next
        Assert.Equal(strMessage, MessageOf(AddressOf frm.btnGenerate.PerformClick))
        ' Focus must move to the blank field, and no result may be produced.
        Assert.Equal(strField, frm.ActiveControl.Name)
        Assert.Equal("", frm.txtResult.Text)
    End Sub

    <Fact>
    Public Sub Save_WithoutAResult_SaysSo()
        ShowForm()
        Assert.Equal("Please generate the earnings disclaimer first before saving.", MessageOf(AddressOf frm.btnSave.PerformClick))
    End Sub

    <Fact>
    Public Sub Save_WritesTheResultAndOpensTheFile()
        ShowForm()
        frm.txtResult.Text = "The disclaimer" & vbCrLf
        frm.SaveFileDialog1.InitialDirectory = strFolder
        ' Pressing the dialog's accept button saves under the file name it proposes in strFolder.
        ' True means that this click closed the dialog.
        Assert.True(WithDialog(AddressOf frm.btnSave.PerformClick, Sub(dlg) dlg.AcceptButton.PerformClick()))
        Dim strSaved = Path.Combine(strFolder, "Earnings Disclaimer.txt")
        ' The text is expected back with the platform's line ending in place of the CRLF set
        ' above.
        Assert.Equal("The disclaimer" & Environment.NewLine, File.ReadAllText(strSaved))
        ' After saving, the file's path goes to xdg-open the same way a link does, so it arrives
        ' through the browser script.
        Assert.Equal(strSaved, Opened(1).FirstOrDefault)
    End Sub

    <Fact>
    Public Sub About_ShowsTheTitleAndTheCompany()
        ShowForm()
        Dim strShown As String = Nothing
        Assert.True(WithDialog(AddressOf frm.AboutToolStripMenuItem.PerformClick,
                               Sub(dlg)
                                   ' The dialog is cast to frmAbout to reach its labels. Clicking
                                   ' OK closes it, so WithDialog returns True.
                                   Dim frmShown = CType(dlg, frmAbout)
                                   strShown = frmShown.lblSoftwareName.Text & " | " & frmShown.lblCompanyName.Text
                                   frmShown.btnOK.PerformClick()
                               End Sub))
        Assert.Equal("Earnings Generator | Earnings Generator Developers", strShown)
    End Sub

    <Fact>
    Public Sub FileExit_KeepsTheEntriesAndEndsTheProgram()
        ' The entries are typed into the program, which saves them as File > Exit ends it; the next
        ' Form1 puts them back.
        Dim strDate = "15 December " & Date.Now.Ticks
        ' The ticks make the date unique, so entries saved by an earlier run cannot pass the
        ' check. The Tab presses move to each entry in turn. The last call clicks near the
        ' window's top-left corner and then chooses the entry below with Down and Return.
        Assert.Equal(0, RunProgram("search --sync --onlyvisible --name ""^Earnings Generator$"" windowfocus --sync key Tab type """ & strDate & """",
                                   "key Tab type example.org", "key Tab type owner@example.org",
                                   "search --onlyvisible --name ""^Earnings Generator$"" mousemove --window %1 15 10 click 1 sleep 1 key Down Return"))
        ShowForm()
        ' A new Form1 in the test process loads what the child process saved, so the saved entries
        ' must outlast that process.
        Assert.Equal({strDate, "example.org", "owner@example.org"}, {frm.txtTodaysDate.Text, frm.txtDomainName.Text, frm.txtEmailAddress.Text})
    End Sub

    <Fact>
    Public Sub GetStringOccurences_CountsWithoutCaseOrOverlap_AndEndsOnAnEmptySearch()
        ' The form is built but not shown, because only the counting method is used.
        frm = New Form1
        ' Ignoring case, aAaa holds AA at 0 and 2. Counting overlapping matches would also count 1
        ' and give 3, so 2 shows that matches do not overlap.
        Assert.Equal(2, frm.GetStringOccurences("aAaa", "AA"))
        ' Runs on a task so that a search that never ends fails after 5 seconds instead of hanging
        ' the test run.
        Dim tskEmpty = Threading.Tasks.Task.Run(Function() frm.GetStringOccurences("aAaa", ""))
        Assert.True(tskEmpty.Wait(5000), "An empty search string does not end")
        Assert.Equal(0, tskEmpty.Result)
    End Sub
End Class
