''' <summary>
''' Checks a freshly opened Form1 with one unsent parcel in the table. The form must be connected
''' (Tag True), carry the licence text and the demo mark in its title, and set the year and month
''' pickers five months back. Its grid must be bound to the parcel table yet show no rows.
''' </summary>
Public Class Start
    <Fact>
    Sub Okno_startuje_polaczone_w_wersji_demo()
        Using f = Okno("INSERT INTO JK_Paczki_MELRATRA (Paczki_Kurier, Paczki_List, Paczki_ZK) VALUES ('UPS', '1Z1', '101')")
            Assert.Equal(True, f.Tag)
            Assert.Contains("[brak licencji ver.", f.Text)
            Assert.EndsWith("]  wersja demo", f.Text)
            Assert.Equal(Year(Now.AddMonths(-5)), K(Of NumericUpDown)(f, "NumericUpDown1").Value)
            Assert.Equal(Month(Now.AddMonths(-5)), K(Of NumericUpDown)(f, "NumericUpDown2").Value)
            Dim dgv = K(Of DataGridView)(f, "DGV")
            Assert.True(DirectCast(dgv.DataSource, DataTable).Columns.Contains("Paczki_List"))
            Assert.Equal(0, dgv.Rows.Count)
        End Using
    End Sub
End Class
