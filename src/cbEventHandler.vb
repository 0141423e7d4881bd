''' <summary>
''' Handlers for clipboard events must match this sender-and-arguments signature.
''' </summary>
Public Delegate Sub cbEventHandler(sender As Object, ev As ClipboardEventArgs)

''' <summary>
''' Arguments of a clipboard event; they carry nothing beyond EventArgs.
''' </summary>
Public Class ClipboardEventArgs
    Inherits EventArgs
End Class
