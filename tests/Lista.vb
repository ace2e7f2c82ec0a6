Imports JK_Paczki_MELRATRA

Public Class Lista
    ''' <summary>Sent parcels of two days, one stamped with a time of day, and two unsent ones.</summary>
    Function Przygotuj() As Form1
        ' Three sent parcels and two unsent ones. S1 and S2 fall on 2026-03-10, S1 at 14:30, and
        ' S3 is on the next day, so a day filter must match by whole day, not exact timestamp.
        Dim f = Okno("INSERT INTO JK_Paczki_MELRATRA (Paczki_Data, Paczki_Kurier, Paczki_List, Paczki_ZK) VALUES " &
            "('2026-03-10 14:30', 'UPS', 'S1', '1'), ('2026-03-10', 'DPD', 'S2', '2'), ('2026-03-11', 'UPS', 'S3', '3'), " &
            "(NULL, 'UPS', 'N1', '4'), (NULL, 'DPD', 'N2', '5')")
        ' Setting the picker to 10 March makes the sent filter match S1 and S2 but not S3.
        K(Of DateTimePicker)(f, "DTP_DataWysylki").Value = New Date(2026, 3, 10)
        Return f
    End Function

    ''' <summary>
    ''' The column's values are sorted and joined with commas, so the grid's own row order does not
    ''' affect the checks. The asserted names show that this column carries the tracking number.
    ''' </summary>
    Function Wiersze(ByVal f As Form) As String
        Return String.Join(",", K(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow) _
            .Select(Function(r) CStr(r.Cells("DGV_DOK_Item_Nazwa").Value)).OrderBy(Function(s) s))
    End Function

    <Fact>
    Sub Filtry_pokazuja_paczki_nie_wyslane_albo_wyslane_w_dniu()
        Using f = Przygotuj()
            Dim nieWyslane = K(Of CheckBox)(f, "CheckBox_NieWyslane")
            Dim wyslane = K(Of CheckBox)(f, "CheckBox_Wyslane")
            Dim data = K(Of DateTimePicker)(f, "DTP_DataWysylki")
            ' With neither filter box checked, the grid shows no rows at all.
            Assert.Equal("", Wiersze(f))

            nieWyslane.Checked = True
            Assert.Equal("N1,N2", Wiersze(f))

            ' The two boxes exclude each other: checking Wyslane clears NieWyslane, and the grid
            ' switches to the sent parcels of the picked day.
            wyslane.Checked = True
            Assert.False(nieWyslane.Checked)
            Assert.Equal("S1,S2", Wiersze(f))

            ' Unchecking Wyslane checks NieWyslane again, so one filter stays on once either has
            ' been chosen.
            wyslane.Checked = False
            Assert.True(nieWyslane.Checked)
            Assert.Equal("N1,N2", Wiersze(f))

            ' Unchecking the picker drops the day limit, so every sent parcel shows, S3 included.
            data.Checked = False
            wyslane.Checked = True
            Assert.Equal("S1,S2,S3", Wiersze(f))
        End Using
    End Sub

    <Fact>
    Sub Drukowanie_przekazuje_formule_i_tytul_zestawienia()
        ' The report stub writes to standard output, so the test captures it here. Finally
        ' restores the old writer, so later tests do not write into this one even if an assertion
        ' inside fails.
        Dim wyjscie As New StringWriter
        Dim dawne = Console.Out
        Console.SetOut(wyjscie)
        Try
            Using f = Przygotuj()
                Dim drukuj = K(Of Button)(f, "Button_Drukuj")
                K(Of CheckBox)(f, "CheckBox_NieWyslane").Checked = True
                drukuj.PerformClick()
                K(Of CheckBox)(f, "CheckBox_Wyslane").Checked = True
                drukuj.PerformClick()
                K(Of DateTimePicker)(f, "DTP_DataWysylki").Checked = False
                drukuj.PerformClick()
            End Using
        Finally
            Console.SetOut(dawne)
        End Try
        ' There are three prints, one for each filter state: unsent matches '-brak-', sent on a
        ' day gives the half-open range from 10 to 11 March with the day in the title, and sent
        ' with no day gives not isnull. The final empty string comes from the newline after the
        ' last WriteLine.
        Assert.Equal({
            "Raport: JK_Paczki_MELRATRA.rpt",
            "Formuła:  ( {@JK_Data} = '-brak-' ) ",
            "Parametr Tytul: Zestawienie pozycji  nie wysłanych ",
            "Raport: JK_Paczki_MELRATRA.rpt",
            "Formuła:  ( {JK_Paczki_MELRATRA.Paczki_Data} >= cdate('2026-03-10 00:00:00') and {JK_Paczki_MELRATRA.Paczki_Data} < cdate('2026-03-11 00:00:00') ) ",
            "Parametr Tytul: Zestawienie pozycji  wysłanych  (z dnia 2026-03-10)",
            "Raport: JK_Paczki_MELRATRA.rpt",
            "Formuła:  ( not isnull({JK_Paczki_MELRATRA.Paczki_Data}) ) ",
            "Parametr Tytul: Zestawienie pozycji  wysłanych ",
            ""}, wyjscie.ToString().Split({Environment.NewLine}, StringSplitOptions.None))
    End Sub
End Class
