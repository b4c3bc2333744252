Imports Microsoft.Win32

''' <summary>
''' Settings of the application kept under HKEY_CURRENT_USER\Software\JK\(application name).
''' Every value is stored as text; a missing value reads as "".
''' </summary>
Public Module JK_Rejestry

    ''' <summary>
    ''' The application's key. The callers' trailing Boolean (always False) reaches the same key.
    ''' </summary>
    Private Function Rejestr_Klucz() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey("Software\JK\" & My.Application.Info.AssemblyName)
    End Function

    Public Sub Rejestr_Zapisz(ByVal _Nazwa As Object, ByVal _Wartosc As Object, Optional ByVal _Czy_Wspolny As Boolean = False)
        Using _Klucz As RegistryKey = Rejestr_Klucz()
            _Klucz.SetValue(_Nazwa.ToString, IIf(IsNothing(_Wartosc), "", _Wartosc).ToString)
        End Using
    End Sub

    Public Function Rejestr_Odczytaj(ByVal _Nazwa As Object, Optional ByVal _Czy_Wspolny As Boolean = False) As Object
        Using _Klucz As RegistryKey = Rejestr_Klucz()
            Return _Klucz.GetValue(_Nazwa.ToString, "").ToString
        End Using
    End Function

    Public Function Rejestr_Czy_jest(ByVal _Nazwa As Object, Optional ByVal _Czy_Wspolny As Boolean = False) As Boolean
        Using _Klucz As RegistryKey = Rejestr_Klucz()
            Return Not IsNothing(_Klucz.GetValue(_Nazwa.ToString))
        End Using
    End Function

End Module
