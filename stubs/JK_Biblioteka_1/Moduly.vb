' Stand-in for the library JK_Biblioteka_1: the small modules that the program calls.

Imports Microsoft.Win32

Public Module JK_Funkcje_Graficzne
    Public Sub JK_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Control).Cursor = Cursors.Hand
    End Sub

    Public Sub JK_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, Control).Cursor = Cursors.Default
    End Sub
End Module

Public Module Module_Form_Log_Serwer
    ''' <summary>The program's extra settings, each {name, default}.</summary>
    Public DGV_Par_Dodatkowe As ArrayList
End Module

Public Module JK_Rejestry
    ''' <summary>
    ''' A setting from HKEY_CURRENT_USER\Software\(product name); where it is absent, the default
    ''' given for it in DGV_Par_Dodatkowe.
    ''' </summary>
    Public Function Rejestr_Odczytaj(ByVal _Nazwa As String) As Object
        Using klucz As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\" & Application.ProductName)
            Dim wartosc As Object = If(klucz Is Nothing, Nothing, klucz.GetValue(_Nazwa))
            If wartosc IsNot Nothing Then Return wartosc
        End Using
        For Each par As String() In DGV_Par_Dodatkowe
            If par(0) = _Nazwa Then Return par(1)
        Next
        Return Nothing
    End Function
End Module

Public Module Module_JK_Update
    ''' <summary>The licence check. The stand-in has no licence to find: always demo.</summary>
    Public Function JK_Czy_Demo() As Boolean
        Return True
    End Function
End Module

Public Module Module_Form_Autor
    Public ReadOnly _Licencja_Wersja As String = "brak licencji"
End Module

Public Module Module_JK_Funkcje
    ''' <summary>The default where the value is Nothing or DBNull, else the value.</summary>
    Public Function JK_Null(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) Then Return _Domyslna
        Return _Wartosc
    End Function
End Module

Public Module Module_Form_Drukuj
    ''' <summary>
    ''' The report engine can't be had: the report's file, its selection formula and each
    ''' {name, value} parameter are written to standard output.
    ''' </summary>
    Public Sub Drukuj_Raport(ByVal _Raport As String, ByVal _Formula As String, ByVal _Parametry As ArrayList)
        Console.WriteLine("Raport: " & _Raport)
        Console.WriteLine("Formuła: " & _Formula)
        For Each par As String() In _Parametry
            Console.WriteLine("Parametr " & par(0) & ": " & par(1))
        Next
    End Sub
End Module
