' Stand-in for the library JK_Biblioteka_1: the small progress window.

Public Class JK_Progres
    Inherits Form

    Public Label As New System.Windows.Forms.Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        ClientSize = New Size(300, 50)
        Controls.Add(Label)
    End Sub
End Class

Public Module module_jk_progres
    ''' <summary>Shows the progress window centred over the form.</summary>
    Public Sub JK_Progres_Pokaz_Center_Form(ByVal _Form As Form, ByVal _Progres As JK_Progres)
        _Progres.Location = New Point(_Form.Left + (_Form.Width - _Progres.Width) \ 2,
                                      _Form.Top + (_Form.Height - _Progres.Height) \ 2)
        _Progres.Owner = _Form
        _Progres.Show()
        _Progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal _Progres As JK_Progres)
        _Progres.Hide()
    End Sub
End Module
