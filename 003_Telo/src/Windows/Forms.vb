' Declares a Forms class inside a Windows namespace that exposes one shared, untyped MouseButtons
' field.
Namespace Windows
Class Forms
    Friend Shared MouseButtons As Object

End Class
End Namespace
