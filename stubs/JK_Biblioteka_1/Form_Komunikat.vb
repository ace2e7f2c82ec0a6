' Stand-in for the library JK_Biblioteka_1: the modal message window.

Public Module Form_Komunikat_Module
    ''' <summary>
    ''' Shows a modal message with the title and the text; "||" in the text is a line break. The
    ''' second button is shown only when it has a text or an icon.
    ''' </summary>
    Public Sub Komunikat(ByVal _Kolor As String, ByVal _Ikona As String, ByVal _Tytul As String, ByVal _Tekst As String,
                         ByVal _Przycisk1 As String, ByVal _Ikona1 As String, ByVal _Przycisk2 As String, ByVal _Ikona2 As String)
        Using okno As New Form
            okno.Text = _Tytul
            okno.FormBorderStyle = FormBorderStyle.FixedDialog
            okno.StartPosition = FormStartPosition.CenterScreen
            okno.ClientSize = New Size(400, 140)
            okno.MinimizeBox = False
            okno.MaximizeBox = False
            okno.ShowInTaskbar = False

            Dim tekst As New Label With {.Name = "Label_Tekst", .Text = Replace(_Tekst, "||", vbCrLf),
                .Location = New Point(12, 12), .Size = New Size(376, 80)}
            okno.Controls.Add(tekst)

            Dim przycisk1 As New Button With {.Text = If(_Przycisk1 = "", "OK", _Przycisk1), .DialogResult = DialogResult.OK,
                .Location = New Point(313, 105)}
            okno.Controls.Add(przycisk1)
            okno.AcceptButton = przycisk1

            If _Przycisk2 <> "" Or _Ikona2 <> "" Then
                Dim przycisk2 As New Button With {.Text = If(_Przycisk2 = "", "Anuluj", _Przycisk2), .DialogResult = DialogResult.Cancel,
                    .Location = New Point(232, 105)}
                okno.Controls.Add(przycisk2)
            End If

            okno.ShowDialog()
        End Using
    End Sub
End Module
