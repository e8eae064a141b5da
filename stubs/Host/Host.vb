' Stand-in for the host program: a window that creates the page by its ProgId, hands itself in
' with SetHost and does the host's part (OnStatusChange, SetHotHelp, Apply, Enabled, ResetHelpText).
Imports System.Drawing
Imports System.Windows.Forms
Imports ElnetoInterfaceEngine

Public Class HostForm
    Inherits Form

    Private ReadOnly m_page As IModulePropAPI = CreateObject("UC1_NET.UC1")
    Private ReadOnly m_help As New Label With {.Dock = DockStyle.Bottom, .Height = 40}
    Private ReadOnly m_enabled As New CheckBox With {.Text = "Enabled", .Checked = True, .Dock = DockStyle.Bottom}
    Private ReadOnly m_apply As New Button With {.Text = "Apply", .Enabled = False, .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "AttachForgetMeNot settings"
        ClientSize = New Size(480, 500)
        m_page.SetHost(Me)
        Dim page As Control = m_page
        page.Dock = DockStyle.Fill
        Controls.AddRange({page, m_help, m_enabled, m_apply})
        AddHandler m_apply.Click, Sub()
                                      m_page.Apply()
                                      OnStatusChange()
                                  End Sub
        AddHandler m_enabled.CheckedChanged, Sub() m_page.Enabled = m_enabled.Checked
    End Sub

    ''' <summary>Called late-bound by the page when a value changes.</summary>
    Public Sub OnStatusChange()
        m_apply.Enabled = m_page.Dirty
    End Sub

    ''' <summary>Called late-bound by the page with the help text of the control under the mouse.</summary>
    Public Sub SetHotHelp(ByVal theText As String, ByVal theErrorState As String)
        m_help.Text = theText
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
        m_page.SendPropMessage("ResetHelpText", "")
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.Run(New HostForm)
    End Sub
End Class
