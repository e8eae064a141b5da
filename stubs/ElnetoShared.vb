' Stand-in for the maker's shared library ElnetoShared (CYSUtil): language strings, help lookup,
' application title and message box, with the members UC1 calls.
Imports System.IO
Imports System.Reflection

Namespace ElnetoShared
    Public Module CYSUtil
        ''' <summary>Shows what YSUtil_MsgBox is given; a test may put its own in place to read the message.</summary>
        Public ShowMessage As Func(Of Object, MsgBoxStyle, Object, MsgBoxResult) = AddressOf Interaction.MsgBox

        ''' <summary>Fills a new collection with the "index=text" lines of the language file of the section, keyed by index.</summary>
        Public Sub YSUtil_LoadLanguageStrings(ByRef theStrings As Collection, ByVal theSection As String)
            theStrings = New Collection
            For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, theSection & ".lng"))
                Dim at As Integer = line.IndexOf("="c)
                If at > 0 Then theStrings.Add(line.Substring(at + 1), line.Substring(0, at).Trim())
            Next
        End Sub

        Public Function YSUtil_GetHelpForControl(ByVal theStrings As Collection, ByVal theKey As Object) As String
            If Not theStrings.Contains(CStr(theKey)) Then Return ""
            Return CStr(theStrings(CStr(theKey)))
        End Function

        ''' <summary>The name of the running program, or of the application domain that a test runner made for it.</summary>
        Public Function YSUtil_GetAppTitle() As String
            Return If(Assembly.GetEntryAssembly()?.GetName().Name, AppDomain.CurrentDomain.FriendlyName)
        End Function

        Public Function YSUtil_MsgBox(ByVal thePrompt As Object, Optional ByVal theButtons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal theTitle As Object = Nothing) As MsgBoxResult
            Return ShowMessage(thePrompt, theButtons, theTitle)
        End Function
    End Module
End Namespace
