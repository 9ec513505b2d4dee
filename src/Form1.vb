' Fills a text template with a date, domain and email address, shows the result and can save it to
' a file. On load the form reads its title, company name, ad switches and ad links from a resource
' file beside the program. It then rewrites the template from an embedded resource into a per-user
' folder and arranges the ad pictures for the chosen combination. Generate reads that extracted
' copy on every click, so the extraction at load must have succeeded first. The three entry fields
' are restored from the Visual Basic settings store at load and written back when the form closes.
Imports System.IO

Public Class Form1
    Dim blnZalnezoMachine As Boolean
    ''' <summary>
    ''' Ad links are read once at load and passed to xdg-open when the matching picture is clicked.
    ''' </summary>
    Dim strGLOBAL_BottomAdLink As String
    Dim strGLOBAL_LeftAdLink As String
    Dim strGLOBAL_RightAdLink As String
    ''' <summary>
    ''' Kept only so the About dialog can show it.
    ''' </summary>
    Dim strCompanyName As String

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' LocalApplicationData belongs to the user, so the template rewritten at each start is theirs.
        strProgramDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Earnings Generator"
        ' The folder must exist before the template is extracted into it.
        If Directory.Exists(strProgramDataFolder) = False Then
            Directory.CreateDirectory(strProgramDataFolder)
        End If


        blnZalnezoMachine = Directory.Exists("C:\Users\zalnezo\Documents\Visual Studio 2017\Projects\RALVINEX en JALVAZO")

        Dim strName As String
        Dim blnInsertBottomAd As Boolean
        Dim blnInsertLeftAd As Boolean
        Dim blnInsertRightAd As Boolean

        Dim rsxr As Resources.ResXResourceSet

        ' The settings file lies beside the program, whatever the working directory.
        If File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "resources.resx")) Then
            rsxr = New Resources.ResXResourceSet(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources.resx"))
            strName = rsxr.GetString("txtName")
            strCompanyName = rsxr.GetString("txtCompanyName")
            ' GetObject returns an Object, which is converted to Boolean on assignment; a missing
            ' key gives Nothing, which converts to False and hides that ad.
            blnInsertBottomAd = rsxr.GetObject("chkInsertBottomAd")
            strGLOBAL_BottomAdLink = rsxr.GetString("txtAdLink728x90")
            blnInsertLeftAd = rsxr.GetObject("chkInsertLeftAd")
            blnInsertRightAd = rsxr.GetObject("chkInsertRightAd")

            strGLOBAL_LeftAdLink = rsxr.GetString("txtAdLink160x600_LEFT")
            strGLOBAL_RightAdLink = rsxr.GetString("txtAdLink160x600_RIGHT")

            ' The title doubles as the software name shown in the About dialog.
            Me.Text = strName

            ' If the delete fails, the error is ignored, and the extraction below still opens the
            ' file with FileMode.Create, which truncates it.
            If File.Exists(strProgramDataFolder & "\Earnings Generator Template.txt") Then
                Try
                    File.Delete(strProgramDataFolder & "\Earnings Generator Template.txt")
                Catch
                End Try
            End If

            ' An embedded resource is named with the root namespace followed by the file name, so
            ' this name must match the project's namespace.
            ExtractFileFromResource("Earnings_Generator.Earnings Generator Template.txt", strProgramDataFolder & "\Earnings Generator Template.txt")

        Else
            MsgBox("Required RESX file is missing. The software will close.", , "Error")
            KillApp()
        End If


        If blnInsertBottomAd = True Then
            Me.picBottomAd.Visible = True
            ' The second argument makes the key lookup case-insensitive.
            Me.picBottomAd.Image = rsxr.GetObject("bottom_png", True)
        Else
            Me.picBottomAd.Visible = False
        End If

        If blnInsertLeftAd = True Then
            Me.picLeftAd.Visible = True
            Me.picLeftAd.Image = rsxr.GetObject("left_png", True)
        Else
            Me.picLeftAd.Visible = False
        End If

        If blnInsertRightAd = True Then
            Me.picRightAd.Visible = True
            Me.picRightAd.Image = rsxr.GetObject("right_png", True)
        Else
            Me.picRightAd.Visible = False
        End If



        ' Each branch matches one combination of the three flags. For example, with no ads the
        ' panel moves to the top left, the form takes the panel's width, and the height becomes
        ' the panel height plus 75 for the menu and borders.
        If blnInsertLeftAd = False And blnInsertRightAd = False And blnInsertBottomAd = False Then
            Me.pnlMain.Top = 30
            Me.pnlMain.Left = 0

            Me.Width = pnlMain.Width
            Me.Height = Me.pnlMain.Height + 75
        ElseIf blnInsertLeftAd = False And blnInsertRightAd = False And blnInsertBottomAd = True Then
            Me.pnlMain.Left = 0

            picBottomAd.Left = 10
            ' With only the bottom ad, the form is sized to the ad: an ad 728 wide gives a form
            ' 763 wide.
            Me.Width = picBottomAd.Width + 35
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = False And blnInsertBottomAd = True Then

            Me.Width = picRightAd.Left + 15
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = False And blnInsertBottomAd = False Then
            Me.pnlMain.Top = 50

            Me.Width = picRightAd.Left
            Me.Height = picLeftAd.Top + picLeftAd.Height + 50
        ElseIf blnInsertLeftAd = False And blnInsertRightAd = True And blnInsertBottomAd = False Then
            Me.pnlMain.Top = 50
            Me.pnlMain.Left = 0
            ' With only the right ad, it sits 15 pixels right of the panel; a panel 600 wide and
            ' an ad 160 wide give a form width of 600+15+160+15+10 = 800.
            picRightAd.Left = pnlMain.Left + pnlMain.Width + 15

            Me.Width = pnlMain.Width + 15 + picRightAd.Width + 15 + 10
            ' The height is taken from the hidden left picture, so the right picture must share
            ' its top and height in the designer.
            Me.Height = picLeftAd.Top + picLeftAd.Height + 50
        ElseIf blnInsertLeftAd = False And blnInsertRightAd = True And blnInsertBottomAd = True Then
            Me.pnlMain.Left = 10
            picRightAd.Left = pnlMain.Left + pnlMain.Width + 10
            picBottomAd.Left = 10


            Me.Width = picBottomAd.Width + 15 + picRightAd.Width + 15 + 15
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = True And blnInsertBottomAd = False Then
            Me.pnlMain.Top = 50

        ElseIf blnInsertLeftAd = True And blnInsertRightAd = True And blnInsertBottomAd = True Then

        End If

        ' Runs last, so the restored field values appear in the final layout.
        RestoreSettings()

    End Sub

    Private Sub SaveSettings()
        ' Each value is stored under the application name "Earnings Generator" and the section
        ' "Settings", which RestoreSettings reads back.
        SaveSetting("Earnings Generator", "Settings", "TodaysDate", txtTodaysDate.Text)
        SaveSetting("Earnings Generator", "Settings", "DomainName", txtDomainName.Text)
        SaveSetting("Earnings Generator", "Settings", "EmailAddress", txtEmailAddress.Text)
    End Sub

    Private Sub RestoreSettings()
        ' On first run nothing is stored, so each field gets the empty default.
        txtTodaysDate.Text = GetSetting("Earnings Generator", "Settings", "TodaysDate", "")
        txtDomainName.Text = GetSetting("Earnings Generator", "Settings", "DomainName", "")
        txtEmailAddress.Text = GetSetting("Earnings Generator", "Settings", "EmailAddress", "")
    End Sub

    Private Sub btnGenerate_Click(sender As Object, e As EventArgs) Handles btnGenerate.Click

        ' Fields are checked in screen order, and only the first empty one is reported and
        ' focused.
        If txtTodaysDate.Text.Trim = "" Then
            MsgBox("Please enter the date and try again.")
            txtTodaysDate.Focus()
            Return
        End If

        If txtDomainName.Text.Trim = "" Then
            MsgBox("Please enter the domain and try again.")
            txtDomainName.Focus()
            Return
        End If

        If txtEmailAddress.Text.Trim = "" Then
            MsgBox("Please enter the email address and try again.")
            txtEmailAddress.Focus()
            Return
        End If

        Dim strContent As String = File.ReadAllText(strProgramDataFolder & "\Earnings Generator Template.txt")
        ' Start 1 and count -1 replace every occurrence, and CompareMethod.Text also matches
        ' "%date%" or "%Date%".
        strContent = Replace(strContent, "%DATE%", txtTodaysDate.Text, 1, -1, CompareMethod.Text)
        strContent = Replace(strContent, "%DOMAIN%", txtDomainName.Text, 1, -1, CompareMethod.Text)
        strContent = Replace(strContent, "%EMAIL%", txtEmailAddress.Text, 1, -1, CompareMethod.Text)

        ' Save tests this box for an empty string, so a template that trims to nothing counts as
        ' not yet generated.
        txtResult.Text = strContent.Trim


    End Sub

    ''' <summary>
    ''' Counts non-overlapping, case-insensitive matches; "aaaa" searched for "aa" finds index 0,
    ''' resumes at 2, finds it again, and returns 2.
    ''' </summary>
    Function GetStringOccurences(ByVal sInputStr As String, ByVal sSrchString As String) _
        As Integer

        Dim iPos As Integer
        Dim iCount As Integer

        ' An empty search string would match at the same place forever.
        If sSrchString = "" Then Return 0

        Do
            iPos = LCase(sInputStr).IndexOf(LCase(sSrchString), iPos)
            If iPos <> -1 Then
                iCount += 1
                ' Skipping past the whole match keeps matches from overlapping.
                iPos += sSrchString.Length
            End If
        Loop While iPos <> -1

        Return iCount
    End Function

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Fields are saved before KillApp runs, so the last entries are kept.
        SaveSettings()
        KillApp()
    End Sub

    Private Sub PicLeftAd_Click(sender As Object, e As EventArgs) Handles picLeftAd.Click
        ' The link is handed to xdg-open, which opens it with its default handler: Mono's shell
        ' execute gives up on a link or a document even where it finds xdg-open.
        System.Diagnostics.Process.Start("xdg-open", """" & strGLOBAL_LeftAdLink & """")

    End Sub

    Private Sub PicBottomAd_Click(sender As Object, e As EventArgs) Handles picBottomAd.Click
        ' The link is quoted so a space in it stays a single argument.
        System.Diagnostics.Process.Start("xdg-open", """" & strGLOBAL_BottomAdLink & """")

    End Sub

    Private Sub PicRightAd_Click(sender As Object, e As EventArgs) Handles picRightAd.Click
        System.Diagnostics.Process.Start("xdg-open", """" & strGLOBAL_RightAdLink & """")

    End Sub


    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frmAbout As New frmAbout
        ' Both values come from the resource file read at load.
        frmAbout.strCompanyName = strCompanyName
        frmAbout.strSoftwareName = Me.Text

        frmAbout.ShowDialog()

    End Sub

    Public Sub ExtractFileFromResource(ByVal resourceName As String, ByVal strDestinationFilename As String)

        ' FileMode.Create replaces any existing file; if no resource has this name the input
        ' stream is Nothing, and CopyTo fails with a NullReferenceException.
        Using input As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
            Using output As Stream = New FileStream(strDestinationFilename, FileMode.Create, FileAccess.Write)
                input.CopyTo(output)
            End Using
        End Using

    End Sub


    Private Sub ExampleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExampleToolStripMenuItem.Click
        ' This passes the file path to Process.Start rather than passing it through xdg-open.
        System.Diagnostics.Process.Start(strProgramDataFolder & "\Example.txt")

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The generated text is required, so an empty result box stops the save with a message.
        If txtResult.Text = "" Then
            MsgBox("Please generate the earnings disclaimer first before saving.")
            Return
        End If

        SaveFileDialog1.DefaultExt = "*.txt"
        SaveFileDialog1.Filter = "Text Files|*.txt"
        SaveFileDialog1.FileName = "Earnings Disclaimer.txt"
        ' Every result other than Cancel writes the file and then opens it with its default
        ' handler.
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            WriteToFile(SaveFileDialog1.FileName, False, txtResult.Text.Trim, True)

            System.Diagnostics.Process.Start("xdg-open", """" & SaveFileDialog1.FileName & """")
        End If
    End Sub
End Class
