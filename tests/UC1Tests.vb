Imports System.IO
Imports System.Windows.Forms
Imports ElnetoInterfaceEngine
Imports ElnetoShared.CYSUtil
Imports Xunit

''' <summary>The host's part, as UC1 calls it late-bound.</summary>
Public Class TestHost
    ''' <summary>
    ''' Counts the page's late-bound OnStatusChange calls; a test sets it back to zero to see only
    ''' the calls caused by later edits.
    ''' </summary>
    Public StatusChanges As Integer
    ''' <summary>
    ''' Holds every hot-help text in the order it arrived, so a test can compare the whole sequence
    ''' at once.
    ''' </summary>
    Public HotHelps As New List(Of String)

    Public Sub OnStatusChange()
        StatusChanges += 1
    End Sub

    Public Sub SetHotHelp(ByVal theText As String, ByVal theErrorState As String)
        HotHelps.Add(theText)
    End Sub
End Class

''' <summary>
''' xUnit makes a new instance for each test, so the constructor clears the stored section and
''' captures message boxes before every test, and Dispose closes the forms that Open showed.
''' </summary>
Public Class UC1Tests
    Implements IDisposable

    Private Const Section As String = "AttachForgetMeNot"
    Private ReadOnly m_forms As New List(Of Form)
    Private ReadOnly m_messages As New List(Of String)

    Public Sub New()
        ' DeleteSetting throws ArgumentException when the section does not exist yet, so that case
        ' is ignored; otherwise values left by an earlier test are removed.
        Try
            DeleteSetting(YSUtil_GetAppTitle, Section)
        Catch ex As ArgumentException
        End Try
        ' Records each message as "title: prompt" and answers Ok, so a load error is captured for
        ' the asserts instead of waiting on a dialog.
        ShowMessage = Function(prompt, buttons, title)
                          m_messages.Add(title & ": " & prompt)
                          Return MsgBoxResult.Ok
                      End Function
    End Sub

    ''' <summary>
    ''' Forms opened by Open stay open until the test ends; disposing them disposes the pages they
    ''' hold as well.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In m_forms
            f.Dispose()
        Next
    End Sub

    Private Shared Sub Store(ByVal theKey As String, ByVal theValue As String)
        SaveSetting(YSUtil_GetAppTitle, Section, theKey, theValue)
    End Sub

    ''' <summary>
    ''' Gives an empty string for a key that was never stored.
    ''' </summary>
    Private Shared Function Stored(ByVal theKey As String) As String
        Return GetSetting(YSUtil_GetAppTitle, Section, theKey, "")
    End Function

    ''' <summary>Opens the page as the host does: by its ProgId, with SetHost, shown on a form.</summary>
    Private Function Open(ByVal theHost As TestHost) As IModulePropAPI
        ' The page is created late-bound by ProgId, as the host creates it, so the test goes
        ' through the registered class.
        Dim page As IModulePropAPI = CreateObject("UC1_NET.UC1")
        page.SetHost(theHost)
        Dim f As New Form
        m_forms.Add(f)
        ' The page is placed on a shown form, as in the host, so it runs with a parent and created
        ' handles.
        f.Controls.Add(CType(page, Control))
        f.Show()
        Return page
    End Function

    Private Shared Function Find(ByVal thePage As IModulePropAPI, ByVal theName As String) As Control
        ' Searches nested containers too; it throws when no control has the name.
        Return CType(thePage, Control).Controls.Find(theName, True)(0)
    End Function

    ''' <summary>
    ''' Reads the language file the page loads, so captions are checked against that file: for index
    ''' 2 it returns the text after "2=" on the first line starting with "2=".
    ''' </summary>
    Private Shared Function LanguageString(ByVal theIndex As Integer) As String
        Return File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Section & ".lng")).
            First(Function(l) l.StartsWith(theIndex & "=")).Substring(CStr(theIndex).Length + 1)
    End Function

    <Fact>
    Public Sub OpeningShowsStoredSettingsAndLanguageCaptions()
        ' An AlwaysPrompt of "1" is expected to check _optOnlyPrompt_0 and disable txtKeywordList.
        Store("AlwaysPrompt", "1")
        ' Keywords are stored as one value with CRLF between entries and come back unchanged in
        ' the text box.
        Store("Keywords", "attached" & vbCrLf & "enclosed")
        Store("ExceptionsList", "noreply")
        Store("BlankSubjectWarningWanted", "1")
        Store("NormalAttachmentCount", "2")

        Dim page = Open(New TestHost)

        Assert.True(CType(Find(page, "_optOnlyPrompt_0"), RadioButton).Checked)
        Assert.Equal("attached" & vbCrLf & "enclosed", Find(page, "txtKeywordList").Text)
        Assert.False(Find(page, "txtKeywordList").Enabled)
        Assert.Equal("noreply", Find(page, "txtExceptionsList").Text)
        Assert.Equal(CheckState.Checked, CType(Find(page, "chkBlankSubjectWarningWanted"), CheckBox).CheckState)
        Assert.Equal("2", Find(page, "txtNormalAttachmentCount").Text)
        Assert.Equal(LanguageString(2), Find(page, "_optOnlyPrompt_0").Text)
        Assert.Equal(LanguageString(4), Find(page, "_optOnlyPrompt_1").Text)
        Assert.Equal(LanguageString(6), Find(page, "Frame1").Text)
        Assert.Equal(LanguageString(21), Find(page, "chkBlankSubjectWarningWanted").Text)
        Assert.Equal(LanguageString(25), Find(page, "lblNormalAttachmentCount").Text)
        ' Loading must not count as an edit: Dirty stays False and no message is shown.
        Assert.False(page.Dirty)
        Assert.Empty(m_messages)
    End Sub

    <Fact>
    Public Sub ApplyStoresEditsAndTheNextPageShowsThem()
        Dim host As New TestHost
        Dim page = Open(host)
        ' With nothing stored, the second option is checked and the keyword box is enabled.
        Assert.True(CType(Find(page, "_optOnlyPrompt_1"), RadioButton).Checked)
        Assert.True(Find(page, "txtKeywordList").Enabled)

        Find(page, "txtKeywordList").Text = "invoice"
        Find(page, "txtNormalAttachmentCount").Text = "3"
        Assert.True(page.Dirty)
        ' Each edit calls the host's OnStatusChange, which the host uses to decide whether Apply
        ' is enabled.
        Assert.True(host.StatusChanges > 0)
        page.Apply()

        Assert.False(page.Dirty)
        Assert.Equal("invoice", Stored("Keywords"))
        Assert.Equal("3", Stored("NormalAttachmentCount"))
        ' Apply stores every setting, including the untouched option, which is written as "0" for
        ' the second option.
        Assert.Equal("0", Stored("AlwaysPrompt"))
        ' A new page reads the stored settings, so this shows that Apply saved them and did not
        ' only clear Dirty.
        Dim again = Open(New TestHost)
        Assert.Equal("invoice", Find(again, "txtKeywordList").Text)
        Assert.Equal("3", Find(again, "txtNormalAttachmentCount").Text)
    End Sub

    <Fact>
    Public Sub ChoosingTheOptionAndTypingAnExceptionMarkThePageDirty()
        Dim host As New TestHost
        Dim page = Open(host)

        CType(Find(page, "_optOnlyPrompt_0"), RadioButton).PerformClick()
        Assert.True(page.Dirty)
        Assert.True(host.StatusChanges > 0)
        Assert.False(Find(page, "txtKeywordList").Enabled)
        page.Apply()
        Assert.Equal("1", Stored("AlwaysPrompt"))

        ' Reset so the next assert counts only the changes caused by the exceptions edit.
        host.StatusChanges = 0
        Find(page, "txtExceptionsList").Text = "noreply"
        Assert.True(page.Dirty)
        Assert.True(host.StatusChanges > 0)
        page.Apply()
        Assert.Equal("noreply", Stored("ExceptionsList"))

        CType(Find(page, "_optOnlyPrompt_1"), RadioButton).PerformClick()
        Assert.True(Find(page, "txtKeywordList").Enabled)
    End Sub

    <Fact>
    Public Sub StoredValuesThatDoNotConvertAreReportedWithTheirStep()
        ' "abc" does not convert for AlwaysPrompt, so the first page reports one error; the second
        ' page fails only on "x" for the count, giving two messages, each ending with the step
        ' where loading stopped.
        Store("AlwaysPrompt", "abc")
        Open(New TestHost)
        Store("AlwaysPrompt", "1")
        Store("Keywords", "attached")
        Store("NormalAttachmentCount", "x")
        Dim page = Open(New TestHost)

        Assert.Equal(2, m_messages.Count)
        Assert.StartsWith("AttachForgetMeNot.LoadValues: Error occurred.  Reason: ", m_messages(0))
        Assert.EndsWith("LastLineNumber: 6", m_messages(0))
        Assert.StartsWith("AttachForgetMeNot.LoadValues: Error occurred.  Reason: ", m_messages(1))
        Assert.EndsWith("LastLineNumber: 14", m_messages(1))
        ' The failure on the count does not undo values loaded before it.
        Assert.Equal("attached", Find(page, "txtKeywordList").Text)
    End Sub

    Private Shared Sub MoveMouseOver(ByVal thePage As IModulePropAPI, ByVal theName As String)
        ' OnMouseMove is protected, so it is invoked by reflection to raise MouseMove on the named
        ' control without a real mouse.
        GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Find(thePage, theName), {New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)})
    End Sub

    <Fact>
    Public Sub HotHelpIsSentOncePerControlUntilReset()
        Dim host As New TestHost
        Dim page = Open(host)
        ' Cleared so the list holds only the help sent for the moves below.
        host.HotHelps.Clear()

        MoveMouseOver(page, "txtKeywordList")
        MoveMouseOver(page, "txtKeywordList")
        MoveMouseOver(page, "_optOnlyPrompt_0")
        MoveMouseOver(page, "_optOnlyPrompt_1")
        MoveMouseOver(page, "txtNormalAttachmentCount")
        Assert.Equal("ok", page.SendPropMessage("Other", ""))
        MoveMouseOver(page, "txtNormalAttachmentCount")
        Assert.Equal("ok", page.SendPropMessage("ResetHelpText", ""))
        MoveMouseOver(page, "txtNormalAttachmentCount")

        ' Five entries: the repeated move over the keyword box sends nothing, "Other" returns "ok"
        ' without resetting, so the count box sends again only after "ResetHelpText".
        Assert.Equal({LanguageString(0), LanguageString(1), LanguageString(3), LanguageString(26), LanguageString(26)}, host.HotHelps)
    End Sub

    <Fact>
    Public Sub EnabledDisablesAndEnablesEveryControl()
        Dim page = Open(New TestHost)
        Dim names = {"txtKeywordList", "_optOnlyPrompt_0", "_optOnlyPrompt_1", "txtExceptionsList", "chkBlankSubjectWarningWanted", "txtNormalAttachmentCount"}

        ' Enabled is write-only on the interface, so its effect is checked on each listed control.
        page.Enabled = False
        Assert.All(names, Sub(n) Assert.False(Find(page, n).Enabled))
        page.Enabled = True
        Assert.All(names, Sub(n) Assert.True(Find(page, n).Enabled))
    End Sub
End Class
