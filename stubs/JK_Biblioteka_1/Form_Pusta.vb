' Stand-in for the library JK_Biblioteka_1: the program's base form, with only what Form1 touches.

''' <summary>
''' A button of the base form's title bar. Its number is its place there; 0 keeps it off.
''' </summary>
Public Class JK_TitleButton
    Public _Button_Nr As Integer
End Class

Public Class Form_Pusta
    Inherits Form

    ''' <summary>The options window, kept hidden.</summary>
    Public _Form_Opcje As New Form
    Public JK_Status_Bar As New StatusStrip

    Public _TitleButton_Autor As New JK_TitleButton
    Public _TitleButton_SprawdzAktualizacje As New JK_TitleButton
    Public _TitleButton_Wyslij_Poczte As New JK_TitleButton
    Public _TitleButton_Konfiguracja As New JK_TitleButton
    Public _TitleButton_Pomoc As New JK_TitleButton

    Public Sub New()
        JK_Status_Bar.Visible = False
        Controls.Add(JK_Status_Bar)
    End Sub
End Class
