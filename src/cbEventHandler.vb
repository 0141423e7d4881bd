''' <summary>
''' Handlers for clipboard events must match this sender-and-arguments signature.
''' </summary>
Public Delegate Sub cbEventHandler(sender As Object, ev As ClipboardEventArgs)
