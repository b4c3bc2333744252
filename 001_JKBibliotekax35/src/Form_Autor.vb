' About and licence window for the application. On load it shows the assembly name and version and
' the licence details held in shared module fields, optionally re-running the licence check first.
' It turns the support-expiry date red when support has lapsed or ends within 60 days. A checkbox
' records whether the support notice was read; load fetches it from the registry helpers and
' closing writes it back. Other handlers open the web link, start an e-mail, and end every running
' instance of the program.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports JK_Bibliotekax_3_5.JK_Module1
Imports JK_Bibliotekax_3_5.JK_Rejestry

Public Class Form_Autor
    '--------------------------------------------------------------------------
    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        ' Stored as "TAK" or "NIE"; on load it counts as checked only when the trimmed,
        ' upper-cased value equals "TAK".
        Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", IIf(CheckBox_AsystaPrzeczytana.Checked, "TAK", "NIE"), False)

        Me.Close()
    End Sub
    '--------------------------------------------------------------------------
    Private Sub Form_Autor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = JK_Form_Autor_Text

        Label_Nazwa_Programu.Text = My.Application.Info.AssemblyName & _
            " [ver." & My.Application.Info.Version.ToString & "]"

        ' With a logo configured, the designer logo and both link labels are removed, leaving only
        ' the zoomed image.
        If Not IsNothing(JK_Logo_Autora) Then
            Panel_Logo_Autor.Controls.Clear()
            Panel_Logo_Autor.BackgroundImage = JK_Logo_Autora
            Panel_Logo_Autor.BackgroundImageLayout = ImageLayout.Zoom
        End If
        '-------- addhandler mouse ---- 
        AddHandler Button_Drukuj.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Drukuj.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        ' The print button appears only when Licencja.rpt sits in the application directory.
        Button_Drukuj.Visible = FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & "Licencja.rpt")

        If _Czy_Sprawdzac = True Then
            ' Runs before the labels below read the _Licencja_ fields, so anything it sets is what
            ' gets displayed.
            JK_Licencja(_Wspolpraca_Z_Optima, _Wspolpraca_Z_Subiekt)
        Else
        End If
        '-----------------------
        Label1.Text = "licencja w wersji " & _Licencja_Wersja & " udzielona dla : "
        Label_Licencja.Text = _Licencja_Text

        '-----------Licencja--Data------------
        Label_Data.Text = _Licencja_Data
        Label_Data_Asysta.Text = _Licencja_Asysta
        'Czy jest juz po terminie ?
        If _Licencja_Asysta_Wygasla = True Then
            ' An expired support period also counts as expiring, and here the explanatory text
            ' turns red as well.
            _Licencja_Asysta_Wygasa = True
            Label_Data_Asysta.ForeColor = Color.Red
            Label_Asysta.ForeColor = Color.Red
        Else
        End If
        '------------------------
        Try
            ' Parses the label text, not a field. Example: a date 30 days ahead is earlier than
            ' now plus 60 days, so it turns red. Text that is not a date throws, and the catch
            ' leaves the label and the flag unchanged.
            If CDate(Label_Data_Asysta.Text) < Now.AddDays(60) Then
                _Licencja_Asysta_Wygasa = True
                Label_Data_Asysta.ForeColor = Color.Red
            Else

            End If
        Catch ex As Exception

        End Try
        '--------------------
        Dim temp_text As String = "Po wygaśnięciu asysty nie będzie możliwości darmowej aktualizacji aplikacji do nowszej wersji!"
        ' Each integration flag adds its own warning, so both, one or neither may appear before
        ' the closing contact sentence.
        If _Wspolpraca_Z_Optima Then
            temp_text &= " Aplikacja może przestać działać z nowszymi wersjami Optimy."
        End If
        If _Wspolpraca_Z_Subiekt Then
            temp_text &= " Aplikacja może przestać działać z nowszymi wersjami Subiekta."
        End If
        temp_text &= " W celu przedłużenia asysty lub uzyskania dodatkowych informacji, proszę o kontakt ze sprzedawcą aplikacji."
        Label_Asysta.Text = temp_text

        If Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście", False) Then
            CheckBox_AsystaPrzeczytana.Checked = (Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście", False).ToString.Trim.ToUpper = "TAK")
        Else
            CheckBox_AsystaPrzeczytana.Checked = False
            ' On first run the entry is created as "NIE", so later loads take the branch above.
            Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
        End If

    End Sub
    '------------------------------------------------------------------------
    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click
    End Sub
    '---------------------------------------------
    Private Sub LinkLabel_WWW_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_WWW.LinkClicked
        Try
            ' The link label's text is handed to the shell as a URL; any failure to start it is
            ' ignored.
            Process.Start(LinkLabel_WWW.Text)

        Catch ex As Exception
        End Try
    End Sub
    '------------------------------------------------------------------------
    Private Sub LinkLabel_EMAIL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_EMAIL.LinkClicked
        JK_Wyslij_Poczte(LinkLabel_EMAIL.Text.Trim, "", "", True)
    End Sub

    '----------------------------------------------------------
    Public Sub New()
        InitializeComponent()
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim processlist As Process() = Process.GetProcesses()

        Dim aCurrentProcess As Process
        For Each aCurrentProcess In processlist
            ' Matches on the assembly name, so every instance with that name is killed, this one
            ' included.
            If aCurrentProcess.ProcessName = My.Application.Info.AssemblyName Then
                aCurrentProcess.Kill()
            End If

        Next
    End Sub
End Class
