' Stand-in for the library JK_Biblioteka_1: reads an OpenDocument spreadsheet into a DataSet.

Imports System.IO.Compression
Imports System.Text
Imports System.Xml

Public Module Module_JK_ODS2DataSet
    Private Const NS_Table As String = "urn:oasis:names:tc:opendocument:xmlns:table:1.0"
    Private Const NS_Text As String = "urn:oasis:names:tc:opendocument:xmlns:text:1.0"

    ''' <summary>
    ''' One DataTable a sheet, in order. The sheet's first row gives the column names, each later
    ''' row is a DataRow of the cells' texts; an empty cell is DBNull. Repeated cells and rows are
    ''' honoured; empty ones at the end of a row or a sheet add nothing.
    ''' </summary>
    Public Function JK_ODS2DataSet(ByVal _Plik As String) As DataSet
        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        Using zip As ZipArchive = ZipFile.OpenRead(_Plik)
            Using strumien As IO.Stream = zip.GetEntry("content.xml").Open()
                doc.Load(strumien)
            End Using
        End Using
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("table", NS_Table)

        Dim wynik As New DataSet
        For Each arkusz As XmlElement In doc.SelectNodes("//table:table", ns)
            Dim tab As DataTable = wynik.Tables.Add(arkusz.GetAttribute("name", NS_Table))
            Dim naglowek As Boolean = True
            Dim puste As Integer = 0
            For Each wiersz As XmlElement In arkusz.SelectNodes(".//table:table-row", ns)
                Dim komorki As List(Of Object) = Komorki_Wiersza(wiersz)
                Dim ile As Integer = Powtorzenia(wiersz, "number-rows-repeated")
                For i As Integer = 1 To ile
                    If naglowek Then
                        For Each nazwa As Object In komorki
                            If IsDBNull(nazwa) OrElse tab.Columns.Contains(nazwa) Then tab.Columns.Add() Else tab.Columns.Add(nazwa)
                        Next
                        naglowek = False
                    ElseIf komorki.Count = 0 Then
                        puste += ile - i + 1
                        Exit For
                    Else
                        For p As Integer = 1 To puste
                            tab.Rows.Add(tab.NewRow())
                        Next
                        puste = 0
                        While tab.Columns.Count < komorki.Count
                            tab.Columns.Add()
                        End While
                        tab.Rows.Add(komorki.ToArray())
                    End If
                Next
            Next
        Next
        Return wynik
    End Function

    Private Function Komorki_Wiersza(ByVal _Wiersz As XmlElement) As List(Of Object)
        Dim wynik As New List(Of Object)
        Dim puste As Integer = 0
        For Each komorka As XmlNode In _Wiersz.ChildNodes
            If komorka.NamespaceURI <> NS_Table OrElse Not komorka.LocalName.EndsWith("table-cell") Then Continue For
            Dim akapity As New List(Of String)
            For Each akapit As XmlNode In komorka.ChildNodes
                If akapit.NamespaceURI = NS_Text AndAlso akapit.LocalName = "p" Then akapity.Add(Tekst_Wezla(akapit))
            Next
            Dim tekst As String = String.Join(vbLf, akapity)
            Dim ile As Integer = Powtorzenia(komorka, "number-columns-repeated")
            If tekst = "" Then
                puste += ile
            Else
                For i As Integer = 1 To puste
                    wynik.Add(DBNull.Value)
                Next
                puste = 0
                For i As Integer = 1 To ile
                    wynik.Add(tekst)
                Next
            End If
        Next
        Return wynik
    End Function

    Private Function Tekst_Wezla(ByVal _Wezel As XmlNode) As String
        Dim wynik As New StringBuilder
        For Each dziecko As XmlNode In _Wezel.ChildNodes
            If dziecko.NodeType = XmlNodeType.Text OrElse dziecko.NodeType = XmlNodeType.Whitespace OrElse
                    dziecko.NodeType = XmlNodeType.SignificantWhitespace Then
                wynik.Append(dziecko.Value)
            ElseIf dziecko.NamespaceURI = NS_Text AndAlso dziecko.LocalName = "s" Then
                wynik.Append(" "c, Powtorzenia(dziecko, "c", NS_Text))
            ElseIf dziecko.NamespaceURI = NS_Text AndAlso dziecko.LocalName = "tab" Then
                wynik.Append(vbTab)
            ElseIf dziecko.NamespaceURI = NS_Text AndAlso dziecko.LocalName = "line-break" Then
                wynik.Append(vbLf)
            Else
                wynik.Append(Tekst_Wezla(dziecko))
            End If
        Next
        Return wynik.ToString()
    End Function

    ''' <summary>How many times the element stands, from its count attribute; 1 where it has none.</summary>
    Private Function Powtorzenia(ByVal _Wezel As XmlNode, ByVal _Atrybut As String, Optional ByVal _NS As String = NS_Table) As Integer
        Dim ile As String = CType(_Wezel, XmlElement).GetAttribute(_Atrybut, _NS)
        Return If(ile = "", 1, CInt(ile))
    End Function
End Module
