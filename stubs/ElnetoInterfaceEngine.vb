' Stand-in for the host program's interface assembly ElnetoInterfaceEngine: the interface through
' which the host drives a module's property page, with the members UC1 implements.
Namespace ElnetoInterfaceEngine
    Public Interface IModulePropAPI
        Sub SetHost(ByRef theHost As Object)
        ReadOnly Property Dirty() As Boolean
        WriteOnly Property Enabled() As Boolean
        Sub Apply()
        Sub LoadValues()
        Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String
    End Interface
End Namespace
