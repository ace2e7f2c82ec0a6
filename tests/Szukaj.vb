Imports JK_Paczki_MELRATRA

Public Class Szukaj
    ''' <summary>
    ''' The expected result when order 101 is found: the demo notice in Label_ZK, then customer code
    ''' K1 and, on a new line, the name from its type-1 address row.
    ''' </summary>
    Const Znaleziony_K1 As String = "Wersja DEMO!|[K1]" & vbCrLf & "Firma Jeden"
    Const Nie_Znaleziony As String = "Nie znaleziono!|Nie znaleziono!"
    ''' <summary>
    ''' A registry value name that the form looks up. The test writes it exactly as spelled here, so
    ''' it must match the form character for character.
    ''' </summary>
    Const Ustawienie_Miesiaca As String = "Czy jest miesiąć w numerze ZK <Tak/Nie>"

    ''' <summary>The form after real imports of a UPS and a DPD list, with orders from 2026/06 on.</summary>
    Function Przygotuj() As Form1
        ' Orders 101 to 103 carry month and year 06/2026. Order 104 carries only the year 2025,
        ' which lets the month setting test a number without a month.
        Dim f = Okno("INSERT INTO kh__Kontrahent VALUES (1, 'K1'), (2, 'K2'), (3, 'K3'); " &
            "INSERT INTO adr__Ewid (adr_IdObiektu, adr_TypAdresu, adr_Nazwa) VALUES (1, 1, 'Firma Jeden'), (2, 1, 'Firma Dwa'), (3, 1, 'Firma Trzy'); " &
            "INSERT INTO dok__Dokument VALUES (1, 'ZK 101/06/2026', 1), (2, 'ZK 102/06/2026', 2), (3, 'ZK 103/06/2026', 3), (4, 'ZK 104/2025', 1); " &
            "INSERT INTO pw_Pole VALUES ('pwd_Tekst01', 'nr listu', -8); INSERT INTO pw_Dane VALUES (1, NULL)")
        ' Order 999 has no document, and WSPOLNY also appears in the DPD list below.
        Wczytaj(f, "Button_UPS", Plik_UPS(";", "", {"101", "1ZA"}, {"102", "WSPOLNY"}, {"104", "1ZC"}, {"999", "1ZX"}))
        Wczytaj(f, "Button_DPD", Plik_DPD({"103", "WSPOLNY"}))
        ' The search starts from June 2026, so every 06/2026 order is in range.
        Od(f, 2026, 6)
        Return f
    End Function

    Sub Od(ByVal f As Form, ByVal rok As Integer, ByVal miesiac As Integer)
        K(Of NumericUpDown)(f, "NumericUpDown1").Value = rok
        K(Of NumericUpDown)(f, "NumericUpDown2").Value = miesiac
    End Sub

    Function Wynik(ByVal f As Form) As String
        Return K(Of Label)(f, "Label_ZK").Text & "|" & K(Of Label)(f, "Label_Kontrah").Text
    End Function

    Function Szukaj(ByVal f As Form, ByVal kod As String) As String
        K(Of TextBox)(f, "TextBox_EAN").Text = kod
        K(Of Button)(f, "Button_Szukaj").PerformClick()
        Return Wynik(f)
    End Function

    <Fact>
    Sub Kod_z_listy_UPS_znajduje_dokument_i_kontrahenta()
        Using f = Przygotuj()
            ' The code is trimmed and matched regardless of case, so " 1za " finds 1ZA. A find
            ' turns Label_ZK green.
            Assert.Equal(Znaleziony_K1, Szukaj(f, " 1za "))
            Assert.Equal(Drawing.Color.Green, K(Of Label)(f, "Label_ZK").ForeColor)
        End Using
    End Sub

    <Fact>
    Sub Kod_z_obu_list_bierze_zamowienie_DPD()
        Using f = Przygotuj()
            ' WSPOLNY is listed by both couriers. The result is the DPD list's order 103 (K3), not
            ' the UPS list's 102.
            Assert.Equal("Wersja DEMO!|[K3]" & vbCrLf & "Firma Trzy", Szukaj(f, "WSPOLNY"))
        End Using
    End Sub

    <Fact>
    Sub Nieznany_kod_i_zamowienie_spoza_bazy_nie_sa_znalezione()
        Using f = Przygotuj()
            Assert.Equal(Nie_Znaleziony, Szukaj(f, "NIEMA"))
            ' 1ZX is on the list, but its order 999 has no document, so it is also not found. A
            ' miss turns the label red.
            Assert.Equal(Nie_Znaleziony, Szukaj(f, "1ZX"))
            Assert.Equal(Drawing.Color.Red, K(Of Label)(f, "Label_ZK").ForeColor)
        End Using
    End Sub

    <Fact>
    Sub Dokumenty_od_wybranego_miesiaca_albo_roku()
        Using f = Przygotuj()
            Assert.Equal(Znaleziony_K1, Szukaj(f, "1ZA"))
            Od(f, 2026, 7)
            ' From July 2026 the June order drops out of range.
            Assert.Equal(Nie_Znaleziony, Szukaj(f, "1ZA"))

            ' The setting lives in the per-user registry, which Okno does not reset, so the test
            ' must remove it itself.
            Dim klucz = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & Application.ProductName)
            Try
                klucz.SetValue(Ustawienie_Miesiaca, "Nie")
                Od(f, 2025, 12)
                ' With "Nie", only the year is compared: ZK 104/2025 is found from 2025/12 but not
                ' from 2026/01.
                Assert.Equal(Znaleziony_K1, Szukaj(f, "1ZC"))
                Od(f, 2026, 1)
                Assert.Equal(Nie_Znaleziony, Szukaj(f, "1ZC"))
            Finally
                ' Deleting the value in Finally keeps later tests on the default from
                ' DGV_Par_Dodatkowe.
                klucz.DeleteValue(Ustawienie_Miesiaca)
            End Try
        End Using
    End Sub

    <Fact>
    Sub Enter_i_CR_LF_skanera_uruchamiaja_szukanie()
        Using f = Przygotuj()
            Dim kod = K(Of TextBox)(f, "TextBox_EAN")
            kod.Text = "1ZA"
            ' OnKeyPress is protected, so it is reached through reflection to deliver Enter
            ' (character 13) as a keypress would.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(kod, {New KeyPressEventArgs(ChrW(13))})
            Assert.Equal(Znaleziony_K1, Wynik(f))

            ' Text ending in CR LF, as a scanner sends it, starts the search without any key
            ' event. The form then strips the CR LF from the box.
            kod.Text = "WSPOLNY" & vbCrLf
            Assert.Equal("Wersja DEMO!|[K3]" & vbCrLf & "Firma Trzy", Wynik(f))
            Assert.Equal("WSPOLNY", kod.Text)
        End Using
    End Sub

    <Fact>
    Sub W_wersji_demo_zapis_do_MELRATRA_nic_nie_zapisuje()
        Using f = Przygotuj()
            K(Of CheckBox)(f, "CheckBox_MELRATRA").Checked = True
            Assert.Equal(Znaleziony_K1, Szukaj(f, "1ZA"))
            ' COUNT(*) comes back from PostgreSQL as a bigint, hence the Long literals. The
            ' nr-listu field must stay null after the search.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM pw_Dane WHERE pwd_Tekst01 IS NOT NULL").Rows(0)(0))
            ' All five imported parcels (four UPS, one DPD) stay unsent, and no row is added.
            Assert.Equal(5L, Sql("SELECT COUNT(*) FROM JK_Paczki_MELRATRA WHERE Paczki_Data IS NULL").Rows(0)(0))
            Assert.Equal(5L, Sql("SELECT COUNT(*) FROM JK_Paczki_MELRATRA").Rows(0)(0))
        End Using
    End Sub
End Class
