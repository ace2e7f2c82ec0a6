' Matches scanned courier waybill numbers to ZK order documents and records which parcels have
' been sent. A CSV file (Button_UPS) or an ODS sheet (Button_DPD) is loaded into an in-memory list
' of {ZK number, waybill} pairs. Each pair is also added to the JK_Paczki_MELRATRA table with an
' empty send date. Scanning a waybill into TextBox_EAN looks it up in the checked lists and finds
' the ZK document and its customer through SQL. When CheckBox_MELRATRA is on, the scan writes the
' waybill to a custom document field and stamps the send date. The grid and the printed report
' list the table rows filtered by sent or unsent state and by send day.
Imports System.IO


Public Class Form1
    ''' <summary>
    ''' Set from JK_Czy_Demo in Form1_Load. While it is True, Szukaj_ZK shows a placeholder instead
    ''' of the document number, and Zapisz_MELRATRA writes nothing but re-reads the flag.
    ''' </summary>
    Private demo As Boolean
    ''' <summary>
    ''' Pairs of {ZK number, waybill} read from the ODS sheet's columns 20 and 3. Szukaj_ZK matches
    ''' the waybill in element 1 and takes element 0.
    ''' </summary>
    Private DPD_array As New ArrayList
    ''' <summary>
    ''' Pairs of {ZK number, waybill} from CSV fields 77 and 4. The list is cleared on every
    ''' Button_UPS click, even when the dialog is cancelled.
    ''' </summary>
    Private UPS_array As New ArrayList
    ''' <summary>
    ''' True until Form1_Load has set its controls. Wypelnij_DGV returns at once while it is set, so
    ''' ValueChanged and CheckedChanged events raised during construction and loading do not query
    ''' the table.
    ''' </summary>
    Dim _load As Boolean = True
    ''' <summary>
    ''' Progress window shown centred on the form while a file loads. Dopisz_Do_Bazy repaints it for
    ''' each row.
    ''' </summary>
    Dim progres As New JK_Biblioteka_1.JK_Progres
    Public Tab_XLS_UPS As New DataTable
    Public Tab_XLS_DPD As New DataTable

    Private Sub Button_Szukaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Szukaj.Click
        Szukaj_ZK()
        ' Focus goes back to TextBox_EAN after every action, so the next scan lands there.
        TextBox_EAN.Focus()
    End Sub

    ''' <summary>
    ''' The dialog reopens while the chosen name does not exist. Cancelling unchecks and disables
    ''' CheckBox_UPS, so searching is turned off unless the other list is active. The checkbox is
    ''' enabled and checked only when at least one row was read.
    ''' </summary>
    Private Sub Button_UPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UPS.Click
        Dim fileDialog As New OpenFileDialog
        fileDialog.Filter = "Plik CSV|*.csv"
        fileDialog.DefaultExt = "*.csv"
        fileDialog.FileName = "*.csv"
        fileDialog.Multiselect = False

        ' Cleared before the dialog opens, so a cancelled or empty load leaves no stale pairs from
        ' an earlier file.
        UPS_array.Clear()

        While True
            If fileDialog.ShowDialog() = DialogResult.OK Then
                If FileIO.FileSystem.FileExists(fileDialog.FileName) Then
                    Dim file As IO.TextReader = Nothing
                    Try
                        Me.Refresh()
                        file = New IO.StreamReader(fileDialog.FileName)
                        JK_Biblioteka_1.module_jk_progres.JK_Progres_Pokaz_Center_Form(Me, progres)

                        progres.Label.Text = "Wczytywanie danych ..."
                        ' The first line only tells the separator: if it splits on ';' into more
                        ' than one field, the file is read as semicolon-separated, otherwise as
                        ' comma-separated. Either way it is not stored as data.
                        Dim bufor() As String = Split(file.ReadLine(), ";")

                        If bufor.Length > 1 Then
                            ' Reading ends at the first exception. At end of file ReadLine returns
                            ' Nothing and Split throws. A line with fewer than 78 fields throws on
                            ' bufor(77), so lines after such a short line are not loaded.
                            While True
                                Try
                                    bufor = file.ReadLine().Split(";".ToCharArray)
                                    ' Field 77 is stored as the ZK number and field 4 as the
                                    ' waybill, the element order Szukaj_ZK expects.
                                    UPS_array.Add(New String() {bufor(77), bufor(4)})
                                    Dopisz_Do_Bazy("UPS", bufor(77), bufor(4))

                                Catch ex As Exception
                                    Exit While
                                End Try
                            End While

                        Else

                            Dim line As String = ""
                            While True
                                Try
                                    line = file.ReadLine
                                    ' konwertuj turns commas inside quoted fields into periods and
                                    ' drops the quotes, so a quoted value such as "1,5" stays one
                                    ' field and positions 4 and 77 still hold.
                                    bufor = konwertuj(line).Split(",".ToCharArray)
                                    UPS_array.Add(New String() {bufor(77), bufor(4)})
                                    Dopisz_Do_Bazy("UPS", bufor(77), bufor(4))

                                Catch ex As Exception
                                    Exit While
                                End Try
                            End While

                        End If

                    Catch ex As IOException
                        JK_Biblioteka_1.Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga",
                                    "Błąd", "Błąd odczytu pliku!||" & ex.Message,
                                    "", "ICO_OK", "", "")
                    Finally
                        ' After a failed read too, the file is released and the progress window hidden.
                        JK_Biblioteka_1.module_jk_progres.JK_Progres_Ukryj(progres)
                        If file IsNot Nothing Then file.Close()
                    End Try

                    If UPS_array.Count > 0 Then
                        CheckBox_UPS.Enabled = True
                        CheckBox_UPS.Checked = True
                    Else
                        JK_Biblioteka_1.Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga",
                                    "Błąd", "Brak danych w pliku!||" & fileDialog.FileName,
                                                "", "ICO_OK", "", "")
                    End If
                    Exit While
                End If
            Else
                CheckBox_UPS.Enabled = False
                CheckBox_UPS.Checked = False
                Exit While
            End If
        End While
        Ustaw_Enabled()
        TextBox_EAN.Focus()

    End Sub

    ''' <summary>
    ''' Same flow as Button_UPS_Click, for the first table returned by JK_ODS2DataSet. Column 20 is
    ''' the ZK number and column 3 the waybill, each passed through JK_Null with an empty-string
    ''' default. Only IOException and IndexOutOfRangeException are caught; after either, the rows
    ''' read before it stay loaded.
    ''' </summary>
    Private Sub Button_DPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DPD.Click
        Dim fileDialog As New OpenFileDialog
        fileDialog.Filter = "Plik ods|*.ods"
        fileDialog.DefaultExt = "*.ods"
        fileDialog.FileName = "*.ods"
        fileDialog.Multiselect = False

        DPD_array.Clear()

        While True
            If fileDialog.ShowDialog() = DialogResult.OK Then
                If FileIO.FileSystem.FileExists(fileDialog.FileName) Then
                    Try
                        Me.Refresh()
                        JK_Biblioteka_1.module_jk_progres.JK_Progres_Pokaz_Center_Form(Me, progres)

                        Dim arkusz As DataTable = JK_Biblioteka_1.Module_JK_ODS2DataSet.JK_ODS2DataSet(fileDialog.FileName).Tables(0)
                        Dim rowIndex As Integer = 0

                        progres.Label.Text = "Wczytywanie danych (" & rowIndex & " z " & arkusz.Rows.Count & ")"

                        For Each R As DataRow In arkusz.Rows
                            rowIndex += 1
                            ' Counts rows as they are read, e.g. the third of 120 rows shows "(3 z
                            ' 120)". Dopisz_Do_Bazy repaints the window, so the text changes
                            ' during the loop.
                            progres.Label.Text = "Wczytywanie danych (" & rowIndex & " z " & arkusz.Rows.Count & ")"
                            DPD_array.Add(New Object() {JK_Biblioteka_1.Module_JK_Funkcje.JK_Null(R.Item(20), ""), JK_Biblioteka_1.Module_JK_Funkcje.JK_Null(R.Item(3), "")})
                            Dopisz_Do_Bazy("DPD", JK_Biblioteka_1.Module_JK_Funkcje.JK_Null(R.Item(20), ""), JK_Biblioteka_1.Module_JK_Funkcje.JK_Null(R.Item(3), ""))
                        Next

                    Catch ex As IOException
                        JK_Biblioteka_1.Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga",
                                    "Błąd", "Błąd odczytu pliku!||" & ex.Message,
                                    "", "ICO_OK", "", "")
                    Catch ex As IndexOutOfRangeException
                        ' A sheet with fewer than 21 columns is no DPD list: the no-data message follows.
                    Finally
                        JK_Biblioteka_1.module_jk_progres.JK_Progres_Ukryj(progres)
                    End Try

                    If DPD_array.Count > 0 Then
                        CheckBox_DPD.Enabled = True
                        CheckBox_DPD.Checked = True
                    Else
                        JK_Biblioteka_1.Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga",
                                    "Błąd", "Brak danych w pliku!||" & fileDialog.FileName,
                                                "", "ICO_OK", "", "")
                    End If
                    Exit While
                End If
            Else
                CheckBox_DPD.Enabled = False
                CheckBox_DPD.Checked = False

                Exit While
            End If
        End While

        Ustaw_Enabled()
        TextBox_EAN.Focus()
    End Sub

    ''' <summary>
    ''' The image shows the checked state. Ustaw_Enabled then enables or disables searching from
    ''' both courier boxes; CheckBox_DPD works the same way.
    ''' </summary>
    Private Sub CheckBox_UPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_UPS.CheckedChanged
        If CheckBox_UPS.Checked Then
            CheckBox_UPS.Image = My.Resources.CheckBox_Checked_16x16
        Else
            CheckBox_UPS.Image = My.Resources.CheckBox_UnChecked_16x16
        End If
        Ustaw_Enabled()
        TextBox_EAN.Focus()
    End Sub

    Private Sub CheckBox_DPD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DPD.CheckedChanged
        If CheckBox_DPD.Checked Then
            CheckBox_DPD.Image = My.Resources.CheckBox_Checked_16x16
        Else
            CheckBox_DPD.Image = My.Resources.CheckBox_UnChecked_16x16
        End If
        Ustaw_Enabled()
        TextBox_EAN.Focus()
    End Sub

    ''' <summary>
    ''' This box changes nothing that is enabled. Szukaj_ZK reads it to decide whether to call
    ''' Zapisz_MELRATRA.
    ''' </summary>
    Private Sub CheckBox_MELRATRA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_MELRATRA.CheckedChanged
        If CheckBox_MELRATRA.Checked Then
            CheckBox_MELRATRA.Image = My.Resources.CheckBox_Checked_16x16
        Else
            CheckBox_MELRATRA.Image = My.Resources.CheckBox_UnChecked_16x16
        End If
        TextBox_EAN.Focus()
    End Sub

    ''' <summary>
    ''' Before the form is shown, this registers two extra settings, hover effects for the buttons
    ''' and checkboxes, the connection through Ustal_Connection, and the parcel table through
    ''' Tabele.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        JK_Status_Bar.Visible = True

        ' Extra settings with their defaults. The names must match exactly the strings read
        ' through Rejestr_Odczytaj in Szukaj_ZK and Zapisz_MELRATRA.
        JK_Biblioteka_1.Module_Form_Log_Serwer.DGV_Par_Dodatkowe = New ArrayList
        ' Each entry is {setting name, default value}.
        JK_Biblioteka_1.Module_Form_Log_Serwer.DGV_Par_Dodatkowe.Add(New String() {"Nazwa pola do zapisu numeru listu przewozowego", "nr listu"})
        ' The default "Tak" selects the SQL pattern with a month segment in Szukaj_ZK. Any other
        ' value, compared case-insensitively, selects the year-only pattern.
        JK_Biblioteka_1.Module_Form_Log_Serwer.DGV_Par_Dodatkowe.Add(New String() {"Czy jest miesiąć w numerze ZK <Tak/Nie>", "Tak"})

        ' JK_MouseEnter and JK_MouseLeave are attached in pairs to each clickable control below.
        AddHandler Button_DPD.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_DPD.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler Button_UPS.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_UPS.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler Button_Szukaj.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Szukaj.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler CheckBox_DPD.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler CheckBox_DPD.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler CheckBox_UPS.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler CheckBox_UPS.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler CheckBox_MELRATRA.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler CheckBox_MELRATRA.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler CheckBox_NieWyslane.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler CheckBox_NieWyslane.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler CheckBox_Wyslane.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler CheckBox_Wyslane.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler Button_Drukuj.MouseEnter, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Drukuj.MouseLeave, AddressOf JK_Biblioteka_1.JK_Funkcje_Graficzne.JK_MouseLeave

        ' Add any initialization after the InitializeComponent() call.

        _TitleButton_Autor._Button_Nr = 0
        _TitleButton_SprawdzAktualizacje._Button_Nr = 0
        _TitleButton_Wyslij_Poczte._Button_Nr = 0
        _TitleButton_Konfiguracja._Button_Nr = 0
        _TitleButton_Pomoc._Button_Nr = 0
        JK_Biblioteka_1.Module_JK_Tabele._Wspolpraca_Z_Optima = False
        JK_Biblioteka_1.Module_JK_Tabele._Sprawdzac_Wersje = True
        JK_Biblioteka_1.Module_JK_Tabele.Ustal_Connection(Me)


        ' Creates the parcel table when it is missing, before Form1_Load fills the grid from it.
        Tabele()

        ' When Me.Tag is False at this point, End stops the application before the form appears.
        If Me.Tag = False Then End
    End Sub

    ''' <summary>
    ''' Enter starts a search when Button_Szukaj is enabled; otherwise the text is selected so the
    ''' next scan replaces it. CR LF pairs are removed first so the waybill compares exactly.
    ''' </summary>
    Private Sub TextBox_EAN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_EAN.KeyPress
        If e.KeyChar = vbCr Then

            If Button_Szukaj.Enabled Then
                TextBox_EAN.Text = Replace(TextBox_EAN.Text, vbCrLf, "")
                Szukaj_ZK()
            Else
                TextBox_EAN.Focus()
                TextBox_EAN.SelectAll()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any edit resets both labels to red "not found", so an old result never shows beside a new
    ''' number. A scan ending in CR LF starts the search here: for a 7-character text, Mid from
    ''' position 6 returns the last two characters.
    ''' </summary>
    Private Sub TextBox_EAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_EAN.TextChanged
        Label_ZK.Text = "Nie znaleziono!"
        Label_ZK.ForeColor = Color.Red
        Label_Kontrah.Text = "Nie znaleziono!"
        Label_Kontrah.ForeColor = Color.Red

        If TextBox_EAN.Text.Trim.Length >= 2 Then
            If Mid(TextBox_EAN.Text, TextBox_EAN.Text.Length - 1) = vbCrLf Then
                If Button_Szukaj.Enabled Then
                    ' Assigning Text raises this handler again. The stripped text no longer ends
                    ' in CR LF, so the nested call only resets the labels, and Szukaj_ZK then sets
                    ' them.
                    TextBox_EAN.Text = Replace(TextBox_EAN.Text, vbCrLf, "")
                    Szukaj_ZK()
                Else
                    TextBox_EAN.Focus()
                    TextBox_EAN.SelectAll()
                End If
            End If
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        demo = JK_Biblioteka_1.Module_JK_Update.JK_Czy_Demo()

        Me.Text = "Paczki Subiekt GT [" & JK_Biblioteka_1.Module_Form_Autor._Licencja_Wersja &
                " ver." & My.Application.Info.Version.ToString & "]" & IIf(demo, "  wersja demo", "")

        TextBox_EAN.Text = ""
        Label_ZK.Text = "Nie znaleziono!"
        Label_ZK.ForeColor = Color.Red
        Label_Kontrah.Text = "Nie znaleziono!"
        Label_Kontrah.ForeColor = Color.Red
        TextBox_EAN.Focus()

        ' The search lower bound is Now.AddMonths(-5): in March both controls move back to October
        ' of the previous year. Szukaj_ZK ignores ZK documents older than the year (and month)
        ' shown here.
        NumericUpDown1.Value = Year(Now.AddMonths(-5))
        NumericUpDown2.Value = Month(Now.AddMonths(-5))
        DTP_DataWysylki.Value = Now
        ' The flag is cleared only after DTP_DataWysylki and the labels are set, then the grid is
        ' filled once.
        _load = False
        Wypelnij_DGV()
    End Sub

    ''' <summary>
    ''' Resolves the scanned waybill to a ZK document. The trimmed, upper-cased text is matched
    ''' against element 1 of each checked list, and the first match wins. Its ZK number is then
    ''' looked up in dok__Dokument. DPD_array is queried after UPS_array, so when both match, the
    ''' DPD document and courier are the ones shown and recorded.
    ''' </summary>
    Private Sub Szukaj_ZK()
        Dim ZK As String = ""
        Dim tab As DataTable

        If CheckBox_UPS.Checked Then
            For Each wpis As Object In UPS_array
                If wpis(1).ToString.Trim.ToUpper = TextBox_EAN.Text.Trim.ToUpper Then
                    ZK = wpis(0).ToString.Trim.ToUpper
                    Exit For
                End If
            Next
        End If

        Dim ZK_DPD As String = ""

        If CheckBox_DPD.Checked Then
            For Each wpis As Object In DPD_array
                If wpis(1).ToString.Trim.ToUpper = TextBox_EAN.Text.Trim.ToUpper Then
                    ZK_DPD = wpis(0).ToString.Trim.ToUpper
                    Exit For
                End If
            Next
        End If

        Dim znaleziono As Boolean = False
        Dim _kurier As String = ""
        Dim SQL_Filtr As String

        ' Year-only pattern: "ZK " + number + "/" + four-digit year. SUBSTRING from position 4 for
        ' LEN - 8 characters skips the 3-character prefix and the 5-character "/yyyy" suffix. E.g.
        ' "ZK 123/" plus a year is 11 long, giving "123". The last 4 characters are compared as
        ' text with NumericUpDown1.
        If Not ZK.Trim = "" Then
            SQL_Filtr = "(dok__Dokument.dok_NrPelny LIKE 'ZK%') AND " &
            "(SUBSTRING(dok__Dokument.dok_NrPelny, LEN(dok__Dokument.dok_NrPelny) - 3, 4) " &
            " >= '" & NumericUpDown1.Value & "') " &
            "AND (SUBSTRING(dok__Dokument.dok_NrPelny, 4, LEN(dok__Dokument.dok_NrPelny) - 4 - 4) = '" & Replace(ZK, "'", "''") & "')"
            ' Month pattern: "ZK 123/05/" plus a year, length 14. The year is the last four
            ' characters and the month the two from position LEN - 6 = 8, giving "05". They are
            ' joined as "year/MM" and compared as text with the controls, with the month padded to
            ' two digits so text order matches date order. The number runs from position 4 to the
            ' first "/": CHARINDEX 7 - 4 = 3 characters.
            If JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("Czy jest miesiąć w numerze ZK <Tak/Nie>").ToString.ToUpper = "TAK" Then
                SQL_Filtr = "(dok__Dokument.dok_NrPelny LIKE 'ZK%') AND " &
                            "(SUBSTRING(dok__Dokument.dok_NrPelny, LEN(dok__Dokument.dok_NrPelny) - 3, 4) + '/' + SUBSTRING(dok__Dokument.dok_NrPelny, LEN(dok__Dokument.dok_NrPelny) - 6, 2) >= '" &
                            NumericUpDown1.Value & "/" &
                            Format(NumericUpDown2.Value, "00") &
                            "') AND (SUBSTRING(dok__Dokument.dok_NrPelny, 4, CHARINDEX('/', dok__Dokument.dok_NrPelny) - 4) = '" & Replace(ZK, "'", "''") & "')"
            End If

            ' Only documents whose receiver (dok_OdbiorcaId) has an address of type 1 in adr__Ewid
            ' can match. The first returned row is the one used below.
            tab = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("dok_id, kh_Symbol, adr_Nazwa, dok_NrPelny",
                    "kh__Kontrahent INNER JOIN " &
                    "adr__Ewid ON kh__Kontrahent.kh_Id = adr__Ewid.adr_IdObiektu AND " &
                    "adr__Ewid.adr_TypAdresu = 1 INNER JOIN " &
                    "dok__Dokument ON kh__Kontrahent.kh_Id = dok__Dokument.dok_OdbiorcaId",
                        SQL_Filtr, "", False)

            If tab.Rows.Count > 0 Then
                znaleziono = True
                _kurier = "UPS"
            End If
        End If

        If Not ZK_DPD.Trim = "" Then
            SQL_Filtr = "(dok__Dokument.dok_NrPelny LIKE 'ZK%') AND " &
            "(SUBSTRING(dok__Dokument.dok_NrPelny, LEN(dok__Dokument.dok_NrPelny) - 3, 4) " &
            " >= '" & NumericUpDown1.Value & "') " &
            "AND (SUBSTRING(dok__Dokument.dok_NrPelny, 4, LEN(dok__Dokument.dok_NrPelny) - 4 - 4) = '" & Replace(ZK_DPD, "'", "''") & "')"
            If JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("Czy jest miesiąć w numerze ZK <Tak/Nie>").ToString.ToUpper = "TAK" Then
                SQL_Filtr = "(dok__Dokument.dok_NrPelny LIKE 'ZK%') AND " &
                            "(SUBSTRING(dok__Dokument.dok_NrPelny, LEN(dok__Dokument.dok_NrPelny) - 3, 4) + '/' + SUBSTRING(dok__Dokument.dok_NrPelny, LEN(dok__Dokument.dok_NrPelny) - 6, 2) >= '" &
                            NumericUpDown1.Value & "/" &
                            Format(NumericUpDown2.Value, "00") &
                            "') AND (SUBSTRING(dok__Dokument.dok_NrPelny, 4, CHARINDEX('/', dok__Dokument.dok_NrPelny) - 4) = '" & Replace(ZK_DPD, "'", "''") & "')"
            End If

            tab = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("dok_id, kh_Symbol, adr_Nazwa, dok_NrPelny",
                    "kh__Kontrahent INNER JOIN " &
                    "adr__Ewid ON kh__Kontrahent.kh_Id = adr__Ewid.adr_IdObiektu AND " &
                    "adr__Ewid.adr_TypAdresu = 1 INNER JOIN " &
                    "dok__Dokument ON kh__Kontrahent.kh_Id = dok__Dokument.dok_OdbiorcaId",
                        SQL_Filtr, "", False)

            If tab.Rows.Count > 0 Then
                znaleziono = True
                _kurier = "DPD"
            End If
        End If

        If znaleziono Then
            If Not demo Then
                ' In demo mode the customer is still shown, but the document number is replaced.
                Label_ZK.Text = tab.Rows(0)("dok_NrPelny")
            Else
                Label_ZK.Text = "Wersja DEMO!"
            End If

            Label_ZK.ForeColor = Color.Green
            Label_Kontrah.Text = "[" & tab.Rows(0)("kh_Symbol") & "]" & vbCrLf & tab.Rows(0)("adr_Nazwa")
            Label_Kontrah.ForeColor = Color.Green

            ' Only with CheckBox_MELRATRA checked is the scan recorded. dok_id selects the pw_Dane
            ' row that receives the waybill.
            If CheckBox_MELRATRA.Checked Then
                Zapisz_MELRATRA(tab.Rows(0)("dok_id"), tab.Rows(0)("dok_NrPelny"), _kurier)
            End If
        Else
            Label_ZK.Text = "Nie znaleziono!"
            Label_ZK.ForeColor = Color.Red
            Label_Kontrah.Text = "Nie znaleziono!"
            Label_Kontrah.ForeColor = Color.Red
        End If

        TextBox_EAN.Focus()
        TextBox_EAN.SelectAll()

    End Sub

    ''' <summary>
    ''' The custom field's display name comes from the setting registered in the constructor.
    ''' pw_Pole is searched for that name with object type -8 to get the physical column, and the
    ''' document's pw_Dane row gets the scanned text there. When the name is not found a message is
    ''' shown, but the parcel table is still updated.
    ''' </summary>
    Private Sub Zapisz_MELRATRA(ByVal _ID As Integer, ByVal _Wartosc As String, ByVal _Kurier As String)
        If Not demo Then
            Dim nazwapolaEAN As String = CStr(JK_Biblioteka_1.JK_Rejestry.Rejestr_Odczytaj("Nazwa pola do zapisu numeru listu przewozowego"))

            Dim tab As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("pwp_Pole",
                    "pw_Pole", "(pwp_Nazwa = '" & Replace(nazwapolaEAN, "'", "''") &
                            "') AND (pwp_TypObiektu = - 8)", "", False)

            If tab.Rows.Count > 0 Then
                JK_Biblioteka_1.Module_JK_Tabele.Tabela_WykonajPolecenie("UPDATE pw_Dane SET " & tab.Rows(0)("pwp_Pole") & " = '" &
                        Replace(TextBox_EAN.Text.Trim, "'", "''") & "' where pwd_IdObiektu = " & _ID, False)
            Else
                JK_Biblioteka_1.Form_Komunikat_Module.Komunikat("Czerwone", "ICO_Uwaga",
                                "Błąd", "Nie znalazłem pola własnego: " & nazwapolaEAN,
                                            "", "ICO_OK", "", "")
            End If

            ' Stamps the current time on every row with this waybill, whatever its courier. When
            ' the command returns 0, a row is inserted with the courier from Szukaj_ZK, the
            ' waybill and the number shown in Label_ZK. The inserted midnight time still falls
            ' inside the grid's day range.
            If JK_Biblioteka_1.Module_JK_Tabele.Tabela_WykonajPolecenie("Update JK_Paczki_MELRATRA set Paczki_Data = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' where Paczki_List='" & Replace(TextBox_EAN.Text.Trim, "'", "''") & "'", False) = 0 Then
                JK_Biblioteka_1.Module_JK_Tabele.Tabela_Insert("JK_Paczki_MELRATRA", "Paczki_Data, Paczki_Kurier, Paczki_List, Paczki_ZK",
                                        "'" & Format(Now, "yyyy-MM-dd") & " 00:00:00','" &
                                        _Kurier & "','" &
                                        Replace(TextBox_EAN.Text.Trim, "'", "''") & "','" &
                                        Replace(Label_ZK.Text.Trim, "'", "''") & "'",
                                        "Paczki_ID", "Paczki_ID", False)
            End If
            ' Reloading the grid moves the parcel from the unsent list to the sent list.
            Wypelnij_DGV()
        Else
            ' Nothing is written in demo mode. The flag is re-read, so a change in demo status
            ' takes effect at the next scan.
            demo = JK_Biblioteka_1.Module_JK_Update.JK_Czy_Demo()
        End If
    End Sub

    Private Sub Ustaw_Enabled()
        ' Searching needs at least one active list. The search button, the result labels and
        ' CheckBox_MELRATRA follow whether either courier box is checked.
        If CheckBox_UPS.Checked Or CheckBox_DPD.Checked Then
            Button_Szukaj.Enabled = True
            Label_ZK.Enabled = True
            Label_Kontrah.Enabled = True
            CheckBox_MELRATRA.Enabled = True
        Else
            Button_Szukaj.Enabled = False
            Label_ZK.Enabled = False
            Label_Kontrah.Enabled = False
            CheckBox_MELRATRA.Enabled = False
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        TextBox_EAN.Focus()
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        TextBox_EAN.Focus()
    End Sub
    ''' <summary>
    ''' CheckBox_NieWyslane and CheckBox_Wyslane switch each other: checking one unchecks the other,
    ''' and unchecking one checks the other, so after any change exactly one is checked. The
    ''' cascaded change runs the other handler, which reloads the grid too.
    ''' </summary>
    Private Sub CheckBox_NieWyslane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_NieWyslane.CheckedChanged
        If CheckBox_NieWyslane.Checked Then
            CheckBox_NieWyslane.Image = My.Resources.CheckBox_Checked_16x16

            CheckBox_Wyslane.Checked = False
        Else
            CheckBox_NieWyslane.Image = My.Resources.CheckBox_UnChecked_16x16

            CheckBox_Wyslane.Checked = True
        End If
        Wypelnij_DGV()
        TextBox_EAN.Focus()
    End Sub
    Private Sub CheckBox_Wyslane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Wyslane.CheckedChanged
        If CheckBox_Wyslane.Checked Then
            CheckBox_Wyslane.Image = My.Resources.CheckBox_Checked_16x16

            CheckBox_NieWyslane.Checked = False
        Else
            CheckBox_Wyslane.Image = My.Resources.CheckBox_UnChecked_16x16

            CheckBox_NieWyslane.Checked = True
        End If

        Wypelnij_DGV()
        TextBox_EAN.Focus()
    End Sub

    ''' <summary>
    ''' Prints JK_Paczki_MELRATRA.rpt with the same sent/unsent and day choice as the grid, passed
    ''' as a selection formula. A "Tytul" parameter built from those choices is also passed, e.g. "
    ''' wysłanych  (z dnia yyyy-MM-dd)" for sent parcels of one day.
    ''' </summary>
    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click
        Dim sf As String = ""

        If CheckBox_Wyslane.Checked Then
            If DTP_DataWysylki.Checked Then
                ' This is a report selection formula, not SQL: fields in braces, cdate and isnull
                ' are evaluated by the report. {@JK_Data} is a formula in the report file; unsent
                ' rows are those where it gives '-brak-'.
                ' The same half-open day as the grid's, so parcels stamped with a time of day are printed.
                sf = " ( {JK_Paczki_MELRATRA.Paczki_Data} >= cdate('" & Format(DTP_DataWysylki.Value, "yyyy-MM-dd") & " 00:00:00') and " &
                     "{JK_Paczki_MELRATRA.Paczki_Data} < cdate('" & Format(DTP_DataWysylki.Value.AddDays(1), "yyyy-MM-dd") & " 00:00:00') ) "
            Else
                ' With no day chosen, every parcel that has a send date is selected.
                sf = " ( not isnull({JK_Paczki_MELRATRA.Paczki_Data}) ) "
            End If
        End If

        If CheckBox_NieWyslane.Checked Then
            ' The unsent condition is joined with "or", so both sets print together when both
            ' boxes are checked.
            sf = sf & IIf(sf <> "", " or ", "") & " ( {@JK_Data} = '-brak-' ) "
        End If

        Dim pw_Array As New ArrayList
        Dim tytul_dok As String

        tytul_dok = IIf(CheckBox_NieWyslane.Checked, " nie wysłanych ", "")
        tytul_dok = tytul_dok & IIf(tytul_dok <> "" And CheckBox_Wyslane.Checked, " oraz ", "") &
        IIf(CheckBox_Wyslane.Checked, " wysłanych " & IIf(DTP_DataWysylki.Checked, " (z dnia " & Format(DTP_DataWysylki.Value, "yyyy-MM-dd") & ")", ""), "")

        pw_Array.Add(New String() {"Tytul",
             "Zestawienie pozycji " & tytul_dok})

        JK_Biblioteka_1.Module_Form_Drukuj.Drukuj_Raport("JK_Paczki_MELRATRA.rpt", sf, pw_Array)

    End Sub

    Private Sub DGV_Item_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        TextBox_EAN.Focus()
    End Sub

    Private Sub DTP_DataWysylki_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTP_DataWysylki.ValueChanged
        ' Shows the date with its weekday name, then reloads the grid for the new day.
        Label_Data.Text = Format(DTP_DataWysylki.Value, "yyyy - MM - dd  dddd")
        Wypelnij_DGV()
        TextBox_EAN.Focus()
    End Sub
    ''' <summary>
    ''' Sent rows have a Paczki_Data and unsent rows have none. With a day chosen, the sent filter
    ''' is the half-open range from that midnight to the next, so rows stamped with a time of day
    ''' and rows stamped at midnight both match.
    ''' </summary>
    Private Sub Wypelnij_DGV()
        If _load Then Exit Sub

        Dim sf As String = ""

        If CheckBox_Wyslane.Checked Then
            If DTP_DataWysylki.Checked Then
                sf = " Paczki_Data >= '" & Format(DTP_DataWysylki.Value, "yyyy-MM-dd") & " 00:00:00' and " &
                " Paczki_Data < '" & Format(DTP_DataWysylki.Value.AddDays(1), "yyyy-MM-dd") & " 00:00:00' "
            Else
                sf = " not Paczki_Data IS NULL "
            End If
        End If

        If CheckBox_NieWyslane.Checked Then
            sf = sf & IIf(sf <> "", " or ", "") & " Paczki_Data IS NULL "
        End If

        ' With neither box checked, "1=0" gives an empty grid instead of an empty filter.
        If sf = "" Then sf = "1=0"

        ' Only the grid's own defined columns are shown, not one column per table column.
        DGV.AutoGenerateColumns = False
        DGV.DataSource = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*", "JK_Paczki_MELRATRA", sf, "", False)

    End Sub

    ''' <summary>
    ''' Adds a row unless one with the same courier and waybill exists, so loading a file again adds
    ''' no duplicates. The ZK number is not part of the check, so an existing row keeps its first
    ''' ZK. New rows have no Paczki_Data and count as unsent until a scan stamps them.
    ''' </summary>
    Private Sub Dopisz_Do_Bazy(ByVal _Kurier As String, ByVal _ZK As String, ByVal _List As String)
        ' Keeps the progress window painted while the load loop runs on the UI thread.
        Me.progres.Refresh()

        Dim tab As DataTable = JK_Biblioteka_1.Module_JK_Tabele.Tabela_Select("*",
                                "JK_Paczki_MELRATRA",
                                "Paczki_Kurier='" & Replace(_Kurier, "'", "''") & "' and Paczki_List='" & Replace(_List, "'", "''") & "'", "", False)
        If tab.Rows.Count = 0 Then
            JK_Biblioteka_1.Module_JK_Tabele.Tabela_Insert("JK_Paczki_MELRATRA", "Paczki_Kurier, Paczki_List, Paczki_ZK",
                                                           "'" & Replace(_Kurier, "'", "''") & "','" & Replace(_List, "'", "''") & "','" & Replace(_ZK, "'", "''") & "'",
                                                        "Paczki_ID", "Paczki_ID", False)
        End If
    End Sub

    ''' <summary>
    ''' Creates JK_Paczki_MELRATRA only if sys.objects has no user table of that name, so the batch
    ''' can run at every start. Paczki_ID is an identity primary key. Paczki_Data is the only
    ''' nullable column, and NULL there marks a parcel as unsent.
    ''' </summary>
    Private Sub Tabele()
        Dim sql As String
        sql = ""

        sql = sql & "SET ANSI_NULLS ON" & vbCrLf
        sql = sql & "SET QUOTED_IDENTIFIER ON" & vbCrLf
        sql = sql & "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_Paczki_MELRATRA]') AND type in (N'U'))" & vbCrLf
        sql = sql & "CREATE TABLE [dbo].[JK_Paczki_MELRATRA](" & vbCrLf
        sql = sql & "[Paczki_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
        sql = sql & "[Paczki_Data] [datetime] NULL," & vbCrLf
        sql = sql & "[Paczki_Kurier] [nvarchar](50) NOT NULL," & vbCrLf
        sql = sql & "[Paczki_List] [nvarchar](50) NOT NULL," & vbCrLf
        sql = sql & "[Paczki_ZK] [nvarchar](50) NOT NULL," & vbCrLf
        sql = sql & "CONSTRAINT [PK_JK_Paczki_MELRATRA] PRIMARY KEY CLUSTERED" & vbCrLf
        sql = sql & "(" & vbCrLf
        sql = sql & "[Paczki_ID] Asc" & vbCrLf
        sql = sql & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
        sql = sql & ") ON [PRIMARY]" & vbCrLf

        JK_Biblioteka_1.Module_JK_Tabele.Tabela_WykonajPolecenie(sql, False)
    End Sub

    ''' <summary>
    ''' Removes the first pair of double quotes, turns the commas between them into periods, and
    ''' repeats on the result while quotes remain. E.g. a,"1,5",b: the opening quote is at 3 and the
    ''' closing quote 4 characters later, giving "a," + "1.5" + ",b". Text without quotes, including
    ''' Nothing, is returned unchanged; _par itself is not modified.
    ''' </summary>
    Function konwertuj(ByRef _par As String) As String
        Dim otwarcie As Integer = InStr(_par, ControlChars.Quote)
        If otwarcie = 0 Then Return _par
        Dim zamkniecie As Integer = InStr(Mid(_par, otwarcie + 1), ControlChars.Quote)

        Dim ret As String = Mid(_par, 1, otwarcie - 1) & Replace(Mid(_par, otwarcie + 1, zamkniecie - 1), ",", ".") & Mid(_par, otwarcie + zamkniecie + 1)
        If InStr(ret, ControlChars.Quote) <> 0 Then ret = konwertuj(ret)
        Return ret
    End Function

End Class
