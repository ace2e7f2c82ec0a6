''' <summary>
''' Tests importing UPS and DPD courier lists into the parcel table through Form1's buttons. Each
''' test starts from Okno, which empties the tables. Each test drives the file dialog with Wczytaj,
''' whose timer types the path, presses Open and then answers any further Komunikat dialogs,
''' collecting their texts. Paczki reads the parcel table back in insertion order as
''' "courier|tracking number|order|sent state", so each assertion checks the rows and their order.
''' The tests cover these cases: a UPS CSV with either separator, quoted or not, adds unsent
''' parcels, checks the UPS box and enables search. An ODS cell left empty for the order becomes an
''' empty order. Importing the same file twice adds nothing. A header-only file, a zero-byte file
''' and a two-row one-column sheet each give a "Brak danych w pliku!" message naming the path, leave
''' the list unchecked and leave no progress window showing. Cancelling the dialog after a good
''' import turns the UPS list off and disables search again.
''' </summary>
Public Class Import
    Function Paczki() As String()
        Return Sql("SELECT Paczki_Kurier, Paczki_List, Paczki_ZK, Paczki_Data FROM JK_Paczki_MELRATRA ORDER BY Paczki_ID").Rows.Cast(Of DataRow) _
            .Select(Function(r) CStr(r(0) & "|" & r(1) & "|" & r(2) & "|" & If(IsDBNull(r(3)), "nie wysłana", "wysłana"))).ToArray()
    End Function

    <Theory>
    <InlineData(";", "")>
    <InlineData(",", """")>
    Sub Lista_UPS_dopisuje_paczki_i_wlacza_szukanie(ByVal separator As String, ByVal cudzyslow As String)
        Using f = Okno()
            Wczytaj(f, "Button_UPS", Plik_UPS(separator, cudzyslow, {"101", "1ZA"}, {"102", "1ZB"}))
            Assert.Equal({"UPS|1ZA|101|nie wysłana", "UPS|1ZB|102|nie wysłana"}, Paczki())
            Assert.True(K(Of CheckBox)(f, "CheckBox_UPS").Checked)
            Assert.True(K(Of Button)(f, "Button_Szukaj").Enabled)
        End Using
    End Sub

    <Fact>
    Sub Lista_DPD_z_ods_dopisuje_paczki_a_pusta_komorke_jako_pusty_tekst()
        Using f = Okno()
            Wczytaj(f, "Button_DPD", Plik_DPD({"201", "0550A"}, {"", "0550B"}))
            Assert.Equal({"DPD|0550A|201|nie wysłana", "DPD|0550B||nie wysłana"}, Paczki())
            Assert.True(K(Of CheckBox)(f, "CheckBox_DPD").Checked)
        End Using
    End Sub

    <Fact>
    Sub Ponowny_import_nie_dopisuje_paczek()
        Using f = Okno()
            Dim sciezka = Plik_UPS(";", "", {"101", "1ZA"})
            Wczytaj(f, "Button_UPS", sciezka)
            Wczytaj(f, "Button_UPS", sciezka)
            Assert.Equal({"UPS|1ZA|101|nie wysłana"}, Paczki())
        End Using
    End Sub

    <Fact>
    Sub Pusty_plik_i_anulowanie_wylaczaja_liste()
        Using f = Okno()
            Dim ups = K(Of CheckBox)(f, "CheckBox_UPS")
            Dim sciezka = Plik_UPS(";", "")
            Wczytaj(f, "Button_UPS", sciezka, Komunikat)
            Assert.Equal("Brak danych w pliku!" & vbCrLf & sciezka, Komunikaty.Single())
            Assert.False(ups.Checked Or ups.Enabled)

            Dim zeroBajtow = Path.ChangeExtension(sciezka, ".pusty.csv")
            File.WriteAllText(zeroBajtow, "")
            Wczytaj(f, "Button_UPS", zeroBajtow, Komunikat)
            Assert.Equal("Brak danych w pliku!" & vbCrLf & zeroBajtow, Komunikaty.Last())
            Assert.False(ups.Checked Or ups.Enabled)

            Dim wiersz = "<table:table-row><table:table-cell><text:p>1</text:p></table:table-cell></table:table-row>"
            Dim arkusz = Plik_ODS(wiersz & wiersz)
            Wczytaj(f, "Button_DPD", arkusz, Komunikat)
            Assert.Equal("Brak danych w pliku!" & vbCrLf & arkusz, Komunikaty.Last())
            Assert.False(Application.OpenForms.OfType(Of JK_Biblioteka_1.JK_Progres).Any(Function(p) p.Visible))

            Wczytaj(f, "Button_UPS", Plik_UPS(";", "", {"101", "1ZA"}))
            Assert.True(ups.Checked)
            Odpowiadaj(Sub() K(Of Button)(f, "Button_UPS").PerformClick(), Anuluj)
            Assert.False(ups.Checked Or ups.Enabled)
            Assert.False(K(Of Button)(f, "Button_Szukaj").Enabled)
        End Using
    End Sub
End Class
