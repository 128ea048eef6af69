' Stand-in for the host engine's contract (the engine is a host program, not rebuilt here): what a
' settings panel implements so that the host can show, load and apply it.
Namespace ElnetoInterfaceEngine

    Public Interface IModulePropAPI
        Sub SetHost(ByRef theHost As Object)
        ReadOnly Property Dirty As Boolean
        WriteOnly Property Enabled As Boolean
        Sub Apply()
        Sub LoadValues()
        Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String
    End Interface

End Namespace
