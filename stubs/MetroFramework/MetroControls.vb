' Stand-in for the MetroFramework.Controls used by the forms: each is the WinForms control of its kind.
Namespace MetroFramework.Controls
    Public Class MetroLabel
        Inherits Label
    End Class

    Public Class MetroProgressBar
        Inherits ProgressBar
    End Class

    Public Class MetroTextBox
        Inherits TextBox

        Public Property UseSelectable As Boolean
    End Class

    Public Class MetroButton
        Inherits Button

        Public Property UseSelectable As Boolean
    End Class

    Public Class MetroRadioButton
        Inherits RadioButton

        Public Property UseSelectable As Boolean
    End Class

    ''' <summary>
    ''' The scrollbar settings are kept as set; the panel draws WinForms' own scrollbars.
    ''' </summary>
    Public Class MetroPanel
        Inherits Panel

        Public Property HorizontalScrollbarBarColor As Boolean
        Public Property HorizontalScrollbarHighlightOnWheel As Boolean
        Public Property HorizontalScrollbarSize As Integer
        Public Property VerticalScrollbarBarColor As Boolean
        Public Property VerticalScrollbarHighlightOnWheel As Boolean
        Public Property VerticalScrollbarSize As Integer
    End Class
End Namespace
