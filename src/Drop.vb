' Registers a command named Drop under a fixed GUID, and running it does nothing but report
' success.
Imports rma.Rhino

Public Class Drop
    Inherits MRhinoCommand
    Public Overrides Function CommandUUID() As Guid
        Return New Guid("c135c61f-2600-469a-9d6a-f1757d64bbb9")
    End Function

    Public Overrides Function EnglishCommandName() As String
        Return "Drop"
    End Function

    Public Overrides Function RunCommand(context As IRhinoCommandContext) As IRhinoCommand.result
        Return IRhinoCommand.result.success
    End Function
End Class
