' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the soft keyboard of Windows CE.
' The program's forms only create it, so it is a plain component with nothing more.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Inherits System.ComponentModel.Component
    End Class
End Namespace
