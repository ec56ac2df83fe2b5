' Stand-in for MetroFramework.Forms.MetroForm: a plain WinForms form.
Namespace MetroFramework.Forms
    Public Class MetroForm
        Inherits Form

        ''' <summary>
        ''' False fixes the border, so the user can't resize the window.
        ''' </summary>
        Public Property Resizable As Boolean
            Get
                Return FormBorderStyle = FormBorderStyle.Sizable
            End Get
            Set(value As Boolean)
                FormBorderStyle = If(value, FormBorderStyle.Sizable, FormBorderStyle.FixedSingle)
            End Set
        End Property
    End Class
End Namespace
