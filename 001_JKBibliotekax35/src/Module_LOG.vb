' Writes timestamped lines to a log file that is opened for one day at a time. The shared writer
' and the date it was opened for decide, on each logged line, whether the file must be reopened.
' The folder comes from the stored registry path when it is set and not blank, otherwise the
' application folder. Closing clears that date so the next line reopens the file.
Imports System.IO
Imports Microsoft.VisualBasic.Strings
Public Module Module_LOG

#Region "002 DLL PLIK LOG"

    Private writeFileLOG As TextWriter = Nothing
    ''' <summary>
    ''' The day the writer was opened for, as yyyy-MM-dd; an empty value forces the next logged line
    ''' to reopen the file.
    ''' </summary>
    Private writeFileLOG_Data As String = ""


    ' Sub LOG_Ustaw_Sciezke_Do_Pliku("E:\")
    Public Sub LOG_Ustaw_Sciezke_Do_Pliku(ByVal _Path As String)
        '--------------------------------WERSJA---------------------------------
        'Określamy jaka zmienna nas obchodzi
        JK_Rejestry.Rejestr_Zapisz("Ścieżka do plików LOG", _Path, False)
    End Sub

    ' Sub LOG_Zamknij_Plik()
    Public Sub LOG_Zamknij_Plik()
        '--------------------------------WERSJA---------------------------------
        Try
            ' The writer is Nothing if nothing was logged yet; the resulting exception is
            ' swallowed.
            writeFileLOG.Flush()
            writeFileLOG.Close()
        Catch ex As Exception
        End Try
        ' The next line logged opens the file again.
        writeFileLOG_Data = ""
    End Sub


    ' Sub LOG_Zapisz_do_LOGu("Wyszukiwanie dostępnych baz")
    Public Sub LOG_Zapisz_do_LOGu(ByVal _par As String)
        Call JK_Czy_Demo_DLL("LOG_Zapisz_do_LOGu")
        'podłączamy lub zamykamy plik (zależie od daty)
        If writeFileLOG_Data <> Format(Now, "yyyy-MM-dd") Or IsNothing(writeFileLOG) Then
            ' On the first call the writer is Nothing, so this throws and is ignored.
            Try
                writeFileLOG.Close()
            Catch ex As Exception
            End Try
            If Not JK_Rejestry.Rejestr_Czy_jest("Ścieżka do plików LOG", False) Then
                ' True opens in append mode, so reopening on the same day keeps earlier lines.
                writeFileLOG = New StreamWriter(JK_LastChar(My.Application.Info.DirectoryPath, "\") & My.Application.Info.AssemblyName & "_" & Format(Now, "yyyy_MM_dd") & ".log", True)
            ElseIf JK_Rejestry.Rejestr_Odczytaj("Ścieżka do plików LOG", False).ToString.Trim = "" Then
                writeFileLOG = New StreamWriter(JK_LastChar(My.Application.Info.DirectoryPath, "\") & My.Application.Info.AssemblyName & "_" & Format(Now, "yyyy_MM_dd") & ".log", True)
            Else
                writeFileLOG = New StreamWriter(JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Ścieżka do plików LOG", False).ToString, "\") & My.Application.Info.AssemblyName & "_" & Format(Now, "yyyy_MM_dd") & ".log", True)
            End If
            writeFileLOG_Data = Format(Now, "yyyy-MM-dd")
        End If
        'zapisujemy info
        writeFileLOG.WriteLine("localhost ; " & Format(Now, "yyyy-MM-dd HH:mm:ss:fff") & " ; " & _par)
        ' Flushing after each line puts it in the file without waiting for a close.
        writeFileLOG.Flush()
    End Sub
#End Region

End Module
