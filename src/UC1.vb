Imports ElnetoShared.CYSUtil
'================================================================================
' Class:  AttachForgetMeNot.UC1
'================================================================================
''' <summary>
''' Main class for Attach Forget Me Not Property Page
''' </summary>
<System.Runtime.InteropServices.ProgId("UC1_NET.UC1")> _
Public Class UC1
    Implements ElnetoInterfaceEngine.IModulePropAPI
    '----------------------------------------------------------------------------
    ' class-local constants:
    '----------------------------------------------------------------------------
    Private Const m_section As String = "AttachForgetMeNot"
    Private Const m_numberOfBoxes As Short = 24
    Private Const m_prefAlwaysPrompt As String = "AlwaysPrompt"
    Private Const m_prefKeywords As String = "Keywords"
    Private Const m_prefExceptionsList As String = "ExceptionsList"
    Private Const m_prefBlankSubjectWarningWanted As String = "BlankSubjectWarningWanted"
    Private Const m_prefNormalAttachmentCount As String = "NormalAttachmentCount"

    '----------------------------------------------------------------------------
    ' class-local variables:
    '----------------------------------------------------------------------------
    Private m_host As Object
    Private m_isDirty As Boolean

    Private m_initializing As Boolean
    Private m_lastHotHelp As String
    Private m_errorState As String

    Private m_helpTexts As Collection
    Private m_langStrings As Collection

    Private Sub SetDirty()
        On Error GoTo HandleError

        ' The error state is still refreshed during loading; only the dirty flag and the host
        ' notification are held back.
        If Not m_initializing Then
            m_isDirty = True
            If Not m_host Is Nothing Then
                ' This is a late-bound call, so the host object must expose OnStatusChange. When
                ' SetHost has not been called yet, only the local flag changes.
                m_host.OnStatusChange()
            End If
        End If

        RefreshErrorState()

        Exit Sub

HandleError:
        ' The error is shown to the user rather than raised, so a change event never throws to the
        ' form.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "AttachForgetMeNot.SetDirty")
    End Sub

    Private Sub chkBlankSubjectWarningWanted_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBlankSubjectWarningWanted.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub _optOnlyPrompt_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optOnlyPrompt_0.CheckedChanged, _optOnlyPrompt_1.CheckedChanged
        If _optOnlyPrompt_0.Checked = True Then
            TextKeywordsDisable()
        Else
            TextKeywordsEnable()
        End If
        SetDirty()
    End Sub

    Private Sub TextKeywordsDisable()
        txtKeywordList.Enabled = False
    End Sub

    Private Sub TextKeywordsEnable()
        txtKeywordList.Enabled = True
    End Sub

    Private Sub txtKeywordList_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKeywordList.TextChanged
        SetDirty()
    End Sub

    Private Sub txtExceptionsList_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExceptionsList.TextChanged
        SetDirty()
    End Sub

    Private Sub txtNormalAttachmentCount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNormalAttachmentCount.TextChanged
        SetDirty()
    End Sub

    Private Sub UC1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loading sets control values, which fires the change handlers. This flag stops those
        ' handlers from marking the page dirty or notifying the host with values the user never
        ' edited.
        m_initializing = True

        ' The language strings must be loaded first, because LoadHelpText and
        ' SetControlsWithLocalStrings both read from m_langStrings.
        YSUtil_LoadLanguageStrings(m_langStrings, m_section)
        LoadHelpText()
        SetControlsWithLocalStrings()
        LoadValues()
        RefreshErrorState()

        m_initializing = False
        ' Cleared here because the RefreshErrorState call above runs outside the initializing
        ' guard.
        m_isDirty = False

    End Sub

    Private Sub UserControl_Terminate()
        ' Don't MsgBox here, more than one user control can be displayed during the session,
        ' just set things to nothing.
        m_helpTexts = Nothing
        m_host = Nothing
    End Sub

    Private Sub SetControlsWithLocalStrings()
        _optOnlyPrompt_0.Text = YSUtil_GetHelpForControl(m_langStrings, 2)
        _optOnlyPrompt_1.Text = YSUtil_GetHelpForControl(m_langStrings, 4)
        Frame1.Text = YSUtil_GetHelpForControl(m_langStrings, 6)
        chkBlankSubjectWarningWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 21)
        lblNormalAttachmentCount.Text = YSUtil_GetHelpForControl(m_langStrings, 25)
    End Sub

    Public Sub SetHost(ByRef theHost As Object) Implements ElnetoInterfaceEngine.IModulePropAPI.SetHost
        'This sub is used to set the host reference.

        m_host = theHost
    End Sub

    Public ReadOnly Property Dirty() As Boolean Implements ElnetoInterfaceEngine.IModulePropAPI.Dirty
        Get
            'This property is used to tell the container object if this properties page
            '   has values that have been changed and need to be saved.

            Dirty = m_isDirty
        End Get
    End Property

    Public WriteOnly Property Enabled() As Boolean Implements ElnetoInterfaceEngine.IModulePropAPI.Enabled
        Set(ByVal Value As Boolean)
            'This property disables everything on the container.

            For Each ctrl As Object In Me.Controls
                ' Me.Controls holds only Frame1, and disabling a container also disables
                ' everything inside it.
                ctrl.Enabled = Value
            Next ctrl
        End Set
    End Property

    Public Sub Apply() Implements ElnetoInterfaceEngine.IModulePropAPI.Apply
        ' This sub will be called when it is time to save your settings.

        If _optOnlyPrompt_0.Checked = True Then
            ' Apply writes "1" or "0", which LoadValues reads back as always prompt or
            ' keyword-only.
            SaveSetting(YSUtil_GetAppTitle, m_section, m_prefAlwaysPrompt, "1")
        Else
            SaveSetting(YSUtil_GetAppTitle, m_section, m_prefAlwaysPrompt, "0")
        End If

        SaveSetting(YSUtil_GetAppTitle, m_section, m_prefKeywords, txtKeywordList.Text)
        SaveSetting(YSUtil_GetAppTitle, m_section, m_prefBlankSubjectWarningWanted, CStr(chkBlankSubjectWarningWanted.CheckState))
        SaveSetting(YSUtil_GetAppTitle, m_section, m_prefExceptionsList, txtExceptionsList.Text)
        SaveSetting(YSUtil_GetAppTitle, m_section, m_prefNormalAttachmentCount, txtNormalAttachmentCount.Text)

        ' Clears the flag without calling OnStatusChange, so the host learns of the saved state
        ' only by reading Dirty.
        m_isDirty = False
    End Sub

    Public Sub LoadValues() Implements ElnetoInterfaceEngine.IModulePropAPI.LoadValues
        ' Called when the module property page is opening.
        'This is your chance to load the values for this property page.

        Dim lastLineNumber As Integer = 6
        Dim tempAlwaysPrompt As Integer = 0
        On Error GoTo LoadError

        ' GetSetting returns a string that is converted to Integer here. A stored value that is
        ' not numeric raises an error and jumps to LoadError. With no stored value the default "0"
        ' selects the keyword-only option.
        tempAlwaysPrompt = GetSetting(YSUtil_GetAppTitle, m_section, m_prefAlwaysPrompt, "0")
        ' Only a stored 1 means always prompt, matching the "1" written by Apply. Any other number
        ' selects the keyword option.
        If tempAlwaysPrompt = 1 Then
            _optOnlyPrompt_0.Checked = True
        Else
            _optOnlyPrompt_1.Checked = True
        End If

        lastLineNumber = 8
        txtKeywordList.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefKeywords, "Not Found")

        ' The keyword box is editable only when prompting depends on keywords.
        If _optOnlyPrompt_0.Checked = True Then
            TextKeywordsDisable()
        Else
            TextKeywordsEnable()
        End If

        lastLineNumber = 10
        txtExceptionsList.Text = GetSetting(YSUtil_GetAppTitle, m_section, m_prefExceptionsList, "")

        lastLineNumber = 12
        ' The check state is stored as its enum number (0 unchecked, 1 checked, 2 indeterminate)
        ' and converted back with CShort.
        chkBlankSubjectWarningWanted.CheckState = CShort(GetSetting(YSUtil_GetAppTitle, m_section, m_prefBlankSubjectWarningWanted, "0"))

        lastLineNumber = 14
        ' The count is saved from the control's text, so the stored string must convert to the
        ' Integer data type set on this control.
        txtNormalAttachmentCount.Value = GetSetting(YSUtil_GetAppTitle, m_section, m_prefNormalAttachmentCount, "0")
        txtNormalAttachmentCount.ShowDropDownButton = False
        Exit Sub

LoadError:
        ' lastLineNumber (6, 8, 10, 12, 14) tells which step failed. Every value after the failing
        ' step keeps its designer default.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description & "  LastLineNumber: " & lastLineNumber, , "AttachForgetMeNot.LoadValues")
    End Sub

    Public Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String Implements ElnetoInterfaceEngine.IModulePropAPI.SendPropMessage
        '------------------------------------------------------------------------
        ' inputs:
        '   theMessage  -   message from container
        '               required messages accepted:
        '                   "ResetHelpText" -   called when the container item
        '                                       is re-selected - causes hot help
        '                                       text to be re-initialized so the
        '                                       next "MouseMove" will fire it
        '
        '   theData     -   additional data (application specific)
        '
        ' returns:
        '   application specific text
        '   required returns in response to container messages:
        '                   "ok"    -   message was accepted
        '------------------------------------------------------------------------
        If theMessage = "ResetHelpText" Then
            ' Forgetting the last control makes the next MouseMove resend help, even over the same
            ' control.
            m_lastHotHelp = ""
        End If
        SendPropMessage = "ok"
    End Function

    ''' <summary>
    ''' m_errorState is always empty here. Passing an empty name resets the cached control, so the
    ''' next mouse move sends help again.
    ''' </summary>
    Private Sub RefreshErrorState()
        m_errorState = ""

        HandleMouseMove("")
    End Sub

    Private Sub HandleMouseMove(ByRef theControlName As String)
        '------------------------------------------------------------------------
        ' inputs:
        '   is designed to be called from a "MouseMove" for each control on
        '   the property page whose job is to initialize help handling on
        '   the "HotHelp" object of the control's parent
        '
        '------------------------------------------------------------------------
        ' outputs:
        '   find the name of control that is hot and
        '   call SetHotHelp on the parent's hot help object
        '   to display it.
        '   NOTE: - message will not be sent more than once per control.
        '           however, if multiple controls on a page share the same help
        '           text, then the parent should send them in the "theControlName"
        '------------------------------------------------------------------------
        If Not (m_host Is Nothing) Then
            ' An empty name clears the host's hot help text and the cache.
            If theControlName = "" Then
                ' reset object hot help name
                m_lastHotHelp = ""
                m_host.SetHotHelp("", m_errorState)
            ElseIf m_lastHotHelp <> theControlName Then
                m_lastHotHelp = theControlName
                ' lookup the help text based on the object name
                ' call back so we are written to the object's text only
                m_host.SetHotHelp(YSUtil_GetHelpForControl(m_helpTexts, theControlName), m_errorState)
            End If
        End If
    End Sub

    Private Sub LoadHelpText()
        ' A new collection is built each time, because adding a key that already exists to a
        ' Collection raises an error.
        m_helpTexts = New Collection
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 0), txtKeywordList.Name)
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 1), _optOnlyPrompt_0.Name)
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 3), _optOnlyPrompt_1.Name)
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 5), Frame1.Name)
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 22), chkBlankSubjectWarningWanted.Name)
        ' The label and the numeric box share one help text under different keys, so hovering over
        ' either shows the same help.
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 26), lblNormalAttachmentCount.Name)
        m_helpTexts.Add(YSUtil_GetHelpForControl(m_langStrings, 26), txtNormalAttachmentCount.Name)
    End Sub

    Private Sub Frame1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Frame1.MouseMove
        HandleMouseMove(Frame1.Name)
    End Sub

    Private Sub chkBlankSubjectWarningWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkBlankSubjectWarningWanted.MouseMove
        HandleMouseMove((chkBlankSubjectWarningWanted.Name))
    End Sub

    Private Sub txtKeywordList_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtKeywordList.MouseMove
        HandleMouseMove((txtKeywordList.Name))
    End Sub

    Private Sub _optOnlyPrompt_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _optOnlyPrompt_0.MouseMove, _optOnlyPrompt_1.MouseMove
        HandleMouseMove((eventSender.Name))
    End Sub

    Private Sub txtNormalAttachmentCount_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtNormalAttachmentCount.MouseMove
        HandleMouseMove((txtNormalAttachmentCount.Name))
    End Sub

    Private Sub lblNormalAttachmentCount_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNormalAttachmentCount.MouseMove
        HandleMouseMove((lblNormalAttachmentCount.Name))
    End Sub
End Class
