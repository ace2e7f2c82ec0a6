<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the stand-in database, the form's controls, and the dialogs answered as
''' a user would answer them.
''' </summary>
Module Pomoc
    ReadOnly Polaczenie As String = Environment.GetEnvironmentVariable(JK_Biblioteka_1.Module_JK_Tabele.Zmienna_Polaczenia)
    Public ReadOnly Komunikaty As New List(Of String)

    Function Sql(ByVal tekst As String) As DataTable
        Dim tab As New DataTable
        Using adapter As New Npgsql.NpgsqlDataAdapter(tekst, Polaczenie)
            adapter.Fill(tab)
        End Using
        Return tab
    End Function

    ''' <summary>Empties the tables, puts in the test's data and shows a new Form1.</summary>
    Function Okno(Optional ByVal dane As String = "") As JK_Paczki_MELRATRA.Form1
        Sql("DELETE FROM JK_Paczki_MELRATRA; DELETE FROM dok__Dokument; DELETE FROM adr__Ewid; DELETE FROM kh__Kontrahent; " &
            "DELETE FROM pw_Pole; DELETE FROM pw_Dane; " & dane)
        Komunikaty.Clear()
        Dim f As New JK_Paczki_MELRATRA.Form1
        f.Show()
        Return f
    End Function

    Function K(Of T As Control)(ByVal f As Form, ByVal nazwa As String) As T
        Return DirectCast(f.Controls.Find(nazwa, True)(0), T)
    End Function

    Function Wszystkie(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(d) {d}.Concat(Wszystkie(d)))
    End Function

    Function Klik(ByVal okno As Form, ByVal tekst As String) As Boolean
        Dim przycisk As Button = Wszystkie(okno).OfType(Of Button).FirstOrDefault(Function(b) b.Text = tekst)
        If przycisk Is Nothing Then Return False
        przycisk.PerformClick()
        Return True
    End Function

    ''' <summary>Runs the action while a timer answers, one after another, the dialogs it opens.</summary>
    Sub Odpowiadaj(ByVal akcja As Action, ParamArray odpowiedzi() As Func(Of Form, Boolean))
        Dim nastepna As Integer = 0
        Using zegar As New Timer With {.Interval = 100}
            AddHandler zegar.Tick, Sub()
                                       For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If nastepna < odpowiedzi.Length AndAlso o.Visible AndAlso odpowiedzi(nastepna)(o) Then
                                               nastepna += 1
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            zegar.Start()
            akcja()
        End Using
        Assert.Equal(odpowiedzi.Length, nastepna)
    End Sub

    Function Nazwa_Pliku(ByVal o As Form) As ComboBox
        Return Wszystkie(o).OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text.StartsWith("*."))
    End Function

    ''' <summary>The file dialog: the path typed in, then "Open".</summary>
    Function Plik(ByVal sciezka As String) As Func(Of Form, Boolean)
        Return Function(o)
                   Dim nazwa As ComboBox = Nazwa_Pliku(o)
                   If nazwa Is Nothing Then Return False
                   nazwa.Text = sciezka
                   Return Klik(o, "Open")
               End Function
    End Function

    ReadOnly Property Anuluj As Func(Of Form, Boolean) = Function(o) Nazwa_Pliku(o) IsNot Nothing AndAlso Klik(o, "Cancel")

    ''' <summary>A message of Komunikat: its text kept in Komunikaty, then "OK".</summary>
    ReadOnly Property Komunikat As Func(Of Form, Boolean) =
        Function(o)
            Dim tekst As Control = Wszystkie(o).FirstOrDefault(Function(c) c.Name = "Label_Tekst")
            If tekst Is Nothing Then Return False
            Komunikaty.Add(tekst.Text)
            Return Klik(o, "OK")
        End Function

    ''' <summary>Imports a list through the form's button and the file dialog.</summary>
    Sub Wczytaj(ByVal f As Form, ByVal przycisk As String, ByVal sciezka As String, ParamArray dalej() As Func(Of Form, Boolean))
        Odpowiadaj(Sub() K(Of Button)(f, przycisk).PerformClick(), {Plik(sciezka)}.Concat(dalej).ToArray())
    End Sub

    ''' <summary>A UPS list: a header and a line a parcel {order, tracking number}, in fields 77 and 4.</summary>
    Function Plik_UPS(ByVal separator As String, ByVal cudzyslow As String, ParamArray paczki()() As String) As String
        Dim linie As New List(Of String) From {String.Join(separator, Enumerable.Range(0, 80).Select(Function(i) cudzyslow & "Pole" & i & cudzyslow))}
        For Each p As String() In paczki
            Dim pola As String() = Enumerable.Range(0, 80).Select(Function(i) "x" & i).ToArray()
            pola(1) = "Kowalski, Jan"
            pola(4) = p(1)
            pola(77) = p(0)
            linie.Add(String.Join(separator, pola.Select(Function(s) cudzyslow & s & cudzyslow)))
        Next
        Dim sciezka As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        File.WriteAllLines(sciezka, linie)
        Return sciezka
    End Function

    ''' <summary>
    ''' A DPD list as an .ods: a parcel {order, tracking number} a row, in columns 20 and 3, reached
    ''' through repeated cells, with repeated empty cells and rows at the ends as a spreadsheet writes them.
    ''' </summary>
    Function Plik_DPD(ParamArray paczki()() As String) As String
        Dim komorka As Func(Of String, String) =
            Function(s) If(s = "", "<table:table-cell/>", "<table:table-cell><text:p>" & s & "</text:p></table:table-cell>")
        Dim wiersz As Func(Of String(), String) =
            Function(p) "<table:table-row><table:table-cell table:number-columns-repeated=""3""/>" & komorka(p(1)) &
                "<table:table-cell table:number-columns-repeated=""16""><text:p>x</text:p></table:table-cell>" & komorka(p(0)) &
                "<table:table-cell table:number-columns-repeated=""1000""/></table:table-row>"
        Return Plik_ODS(wiersz({"Zamowienie", "Numer"}) & String.Concat(paczki.Select(wiersz)) &
            "<table:table-row table:number-rows-repeated=""3""><table:table-cell table:number-columns-repeated=""1024""/></table:table-row>")
    End Function

    ''' <summary>An .ods whose one sheet holds the given table:table-row elements.</summary>
    Function Plik_ODS(ByVal wiersze As String) As String
        Dim tresc As String = "<office:document-content xmlns:office=""urn:oasis:names:tc:opendocument:xmlns:office:1.0"" " &
            "xmlns:table=""urn:oasis:names:tc:opendocument:xmlns:table:1.0"" xmlns:text=""urn:oasis:names:tc:opendocument:xmlns:text:1.0"">" &
            "<office:body><office:spreadsheet><table:table table:name=""Arkusz1"">" & wiersze &
            "</table:table></office:spreadsheet></office:body></office:document-content>"
        Dim sciezka As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ods")
        Using zip As New Compression.ZipArchive(File.Create(sciezka), Compression.ZipArchiveMode.Create)
            Using w As New StreamWriter(zip.CreateEntry("content.xml").Open())
                w.Write(tresc)
            End Using
        End Using
        Return sciezka
    End Function
End Module
