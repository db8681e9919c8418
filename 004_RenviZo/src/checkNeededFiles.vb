' Verifies at startup that the files the program depends on are present. chckFiles runs three
' blocking checks joined with OrElse, so evaluation stops at the first group that fails and False
' is returned before anything else runs. Missing FastReport files only produce a warning, and
' startup continues. After the checks, checkFRtempl2 and egais.loadEgaisTemplates run, and True is
' returned.
Imports System.IO
Imports RenviZo.frm_errorMsg

Namespace RenviZo
    Public Class checkNeededFiles
        Public Shared Function chckFiles() As Boolean
            PublicSub.Nlogger.Debug("Начинаем проверку необходимых файлов")
            ' checkOtherFiles runs first and is the only check that reports its own exceptions.
            ' Any False here also skips the FastReport warning and the template loading below.
            If (Not checkOtherFiles() OrElse Not CheckDlls() OrElse Not checkMyEXE()) Then Return False

            If (Not checkFRfiles()) Then
                ' ParnterInfo is created only to supply the support email address appended to the
                ' warning text.
                Dim partnerinfo As New Funcs.ParnterInfo
                MessageBox.Show("В папке с программой отсутствуют некоторые файл компонента FastReport, необходимые для печати документов, таких как товарный чек, ценники, этикетки и другие. Программа продолжит работу, но печать документов будет недоступна. " & vbCrLf & vbCrLf & "Автоматических их не удалось загрузить с сервера. Переустановите программу вручную в папку, где она установлена сейчас." & vbCrLf & vbCrLf & "Если Вы не смогли самостоятельно решить проблему, обратитесь в техническую поддержку TELLAVEL.Market по электронной почте " & partnerinfo.email, "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            checkFRtempl2()
            egais.loadEgaisTemplates()
            PublicSub.Nlogger.Debug("Завершаем проверку необходимых файлов. Все необходимые файлы присутствуют")
            Return True
        End Function

        Private Shared Function checkOtherFiles() As Boolean
            Try
                ' Each name is joined to AppPath with a backslash, and All returns False at the
                ' first file that does not exist.
                Return ({"NLog.dll", "NPOI.dll", "7za.exe"}.All(Function(iFile) File.Exists(Funcs.Paths.AppPath & "\" & iFile)))
            Catch ex As Exception
                frm_errorMsg.error("Ошибка проверки необходимых файлов", ex, True)
                Return False
            End Try
        End Function

        Private Shared Function checkMyEXE() As Boolean
            Return ({"Restarter\App.Restarter.exe", "Updater\App.Updater.exe"}.All(Function(iFile) File.Exists(Funcs.Paths.AppPath & "\" & iFile)))
        End Function

        Private Shared Function checkFRtempl2() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Bare file names are passed to File.Exists, so they resolve against the process's current
        ''' directory rather than AppPath as in checkOtherFiles.
        ''' </summary>
        Private Shared Function CheckDlls() As Boolean
            ' The native SQLite library that System.Data.SQLite loads as e_sqlite3 must be present.
            Return ({"libe_sqlite3.so", "System.Data.SQLite.dll", "Zidium.Api.dll"}.All(AddressOf File.Exists))
        End Function

        ''' <summary>
        ''' FastReport files are looked up relative to the current directory, and a False result
        ''' here is not fatal to startup.
        ''' </summary>
        Private Shared Function checkFRfiles() As Boolean
            Return ({"FastReport.dll", "FastReport.Bars.dll", "FastReport.Editor.dll"}.All(AddressOf File.Exists))
        End Function

    End Class

End Namespace
