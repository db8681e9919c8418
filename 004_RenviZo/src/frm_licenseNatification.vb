Imports System.Net
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Namespace RenviZo
''' <summary>
''' Shows the user the state of the license key in the application data folder and offers ways to
''' get or install one. On load, checkKey translates the form, removes a demo key whose end date is
''' too far ahead, shows the machine ID and the days left or an expired state, and writes a trial
''' key when none exists. The user can copy the ID, show it as a QR code, open a key file, go to the
''' purchase or contacts pages, or write to support. downLoadLicences fetches a key by machine ID
''' and swaps it in when it runs longer. Closing the form without a key file switches the main
''' program to read-only mode and, in home work mode, ends the process.
''' </summary>
Public Class frm_licenseNatification


    ''' <summary>
    ''' Full path of the installed key; every step on this form decides whether a license is present
    ''' by checking whether this file exists.
    ''' </summary>
    Dim keyFilePath As String = Funcs.Paths.AppDataPath & "\key.tellavel"

    Private Sub lbl_mailtoSupport_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_mailtoSupport.LinkClicked
        Dim pi As New Funcs.ParnterInfo
        Process.Start("mailto:" & pi.email)
    End Sub

    Private Sub lbl_back_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_support.LinkClicked
        Funcs.gotoSite("contacts", "frm_notification.lbl_support", True, False)
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Close calls after a trial key is written or a key is
    ''' downloaded; those have already created the file, so they skip this fallback.
    ''' </summary>
    Private Sub frm_licenseNatification_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not IO.File.Exists(keyFilePath) Then
            Main.readOnlyMode = True

            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                Application.Exit()
                ' Environment.Exit ends the process even if another form would keep the message
                ' loop running after Application.Exit.
                Environment.Exit(0)
            End If

        End If
    End Sub

    Private Sub frm_licenseNatification_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        checkKey()

        Dim pi As New Funcs.ParnterInfo
        lbl_mailtoSupport.Text = pi.email
    End Sub


    ''' <summary>
    ''' Deletes a demo key whose end date is more than 40 days away; for example, an end date 50
    ''' days ahead is still 10 days ahead after subtracting 40, so the file goes, while a generated
    ''' trial key (at most 30 days out) stays.
    ''' </summary>
    Private Sub checkLongDemo()

        Console.WriteLine(String.Format("{0}; {1}", KEY.key_userEmail("key.tellavel"), KEY.key_DateEnd("key.tellavel")))

        If KEY.key_userEmail("key.tellavel").ToLower() = "demo@vendor.example" And KEY.key_DateEnd("key.tellavel").AddDays(-40) > Now.Date Then

            PublicSub.Nlogger.Debug("fail")

            IO.File.Delete(keyFilePath)
        End If
    End Sub

    Private Sub checkKey()
        Try


            locate.translateForm(Me, Nothing)
            formsDesign.setButtonStyle(cmd_buy, Nothing, Nothing, Nothing)


            ' Runs before any existence test, so a key deleted here counts as missing later in the
            ' same pass and may be replaced by a trial key.
            checkLongDemo()

            txt_id.Text = Funcs.idPrefix() & KEY.getTellavelID("key.tellavel")


            PublicSub.Nlogger.Debug("Начинаю проверку лицензии")

            cmd_cancel.Text = locate.getStr(locate.strs.напомнитьПозже)


            If IO.File.Exists(keyFilePath) Then

                PublicSub.Nlogger.Debug("Файл лицензии найден")
                ' Now.Date drops the time of day, so an end date ten days ahead with no time part
                ' shows "10".
                lbl_daysCount.Text = (KEY.key_DateEnd("key.tellavel") - Now.Date).TotalDays & " " & locate.getStr(locate.strs.дней)
                lbl_title.Text = locate.getStr(locate.strs.срокДействияЛицензииНаИстекаетЧерез)

            Else

                PublicSub.Nlogger.Debug("Файл лицензии не найден")

                lbl_title.Text = locate.getStr(locate.strs.срокДействияЛицензииНа)
                lbl_daysCount.Text = locate.getStr(locate.strs.истек)

            End If

            ' A separate check from the display branch: if the trial key is written, the form
            ' closes at once and FormClosed finds the new file; if generation is refused, the form
            ' stays open showing the expired state.
            If Not IO.File.Exists(keyFilePath) Then
                If GenerateDemoLicence() Then
                    Close()
                End If
            End If

        Catch ex As Exception
            ' Any failure skips the remaining steps and is reported in the error form.
            frm_errorMsg.error("Ошибка проверки лицензии", ex, True)
        End Try
    End Sub

    Private Sub lbl_copyIdToBuffer_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_copyIdToBuffer.LinkClicked
        Try
            My.Computer.Clipboard.SetText("TELLAVEL.ID: [" & txt_id.Text & "]")
            MsgBox("TELLAVEL.ID скопирован в буфер.")
        Catch ex As Exception
            MsgBox("Ошибка при копировании. Попробуйте еще раз или скопируйте вручную.")
        End Try
    End Sub

    Private Sub cmd_buy_Click(sender As System.Object, e As System.EventArgs) Handles cmd_buy.Click
        Funcs.gotoSite("cost", "frm_licenceNotification.cmd_buy", True, False)
    End Sub


    ''' <summary>
    ''' The chosen file is first copied to key.tmp so that KEY can read its ID by file name and
    ''' compare it with this machine's ID; it replaces the key file only when they match.
    ''' </summary>
    Private Sub cmd_openFile_Click(sender As Object, e As EventArgs) Handles cmd_openFile.Click
        Try
            Dim ofd As New OpenFileDialog

            With ofd
                .Filter = "Файл ключа|*.tellavel"
                .Title = "Выберите файл лицензионного ключа"
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                .FileName = ""
                .ShowDialog()
            End With

            ' Cancelling the dialog leaves FileName empty, so nothing is copied and the program
            ' keeps running.
            If ofd.FileName.Length = 0 Or Not ofd.FileName Like "*.tellavel" Then Exit Sub

            Dim filepath As String = ofd.FileName

            IO.File.Copy(filepath, Funcs.Paths.AppDataPath & "\key.tmp", True)
            Dim gbsid As String = KEY.key_GBSID("key.tmp")


            If gbsid = KEY.getTellavelID("key.tellavel") Then

                'Дальнейшая проверка ключа производится стандартным механизмом при след. запуске программы
                IO.File.Copy(filepath, keyFilePath, True)

                MessageBox.Show("Файл лицензионного ключа успешно скопирован. Запустите TELLAVEL.Market еще раз.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                Dim pi As New Funcs.ParnterInfo
                Dim TEXT As String = "Данный файл ключа не подходит для Вашего компьютера. Программа будет закрыта!" &
                        vbCrLf & vbCrLf & "Пожалуйста, обратитесь в техническую поддержку TELLAVEL.Market по электронной почте " & pi.email

                MessageBox.Show(TEXT, "TELLAVEL.Market - ошибка!", MessageBoxButtons.OK, MessageBoxIcon.Error)


            End If

            ' Reached after both a match and a mismatch, so an accepted key only takes effect at
            ' the next start.
            Environment.Exit(0)


        Catch ex As Exception
            frm_errorMsg.error("Ошибка открытия файла ключа", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the downloaded file decrypts to text starting with "id:", whether or not
    ''' it replaced the local key; returns False when there is no ping, the file is empty or
    ''' malformed, or an error occurs. date_End is read before the Try so the 404 handler can use
    ''' it.
    ''' </summary>
    Public Function downLoadLicences() As Boolean
        Dim date_End As Date = KEY.key_DateEnd("key.tellavel")

        Try
            PublicSub.Nlogger.Debug("Начинаю загрузку ключа лицензии с сервера")

            Dim tmpFilePath As String = Funcs.Paths.AppDataPath & "\key.tmp"

            ' Removes the old temp file so the existence check after the download reflects only
            ' this download.
            If IO.File.Exists(tmpFilePath) Then IO.File.Delete(tmpFilePath)

            ' Адрес сервера ключей: настройка main/licenceServer в Local Config.xml, иначе сервер по умолчанию.
            Dim licenceServer As String = CyvaZa.getSetup("main", "licenceServer", "Local Config.xml")
            ' errValue means the setting is missing, so the built-in server address is used.
            If licenceServer = CyvaZa.errValue Then licenceServer = "https://vendor.example"
            ' Only the host part of the server address is pinged; if it does not answer, no
            ' download is tried.
            If Not My.Computer.Network.Ping(New Uri(licenceServer).Host) Then
                PublicSub.Nlogger.Debug("Нет пинга до сервера tellavel.market")
                Return False
            End If

            ' The key is requested by machine ID, with a 30000 ms timeout, overwriting any
            ' existing temp file.
            My.Computer.Network.DownloadFile(licenceServer & "/market/keys/" & KEY.getTellavelID("key.tellavel") & "_key.tellavel", tmpFilePath, "", "", False, 30000, True)

            If IO.File.Exists(tmpFilePath) Then
                PublicSub.Nlogger.Debug("Лицензия была загружена во временный файл")
                Dim fi As New IO.FileInfo(tmpFilePath)
                If fi.Length > 0 Then
                    Dim dCryCode As String = KEY.DeCryptKEY(IO.File.ReadAllText(tmpFilePath))
                    If dCryCode.ToLower.StartsWith("id:") Then
                        ' Replaces the key only when the downloaded end date is later than the
                        ' current key's, or later than now if there is no key; with equal dates
                        ' the old file is kept and True is still returned.
                        If KEY.key_DateEnd("key.tmp") > If(IO.File.Exists(keyFilePath), KEY.key_DateEnd("key.tellavel"), Now()) Then

                            PublicSub.Nlogger.Debug("Заменяем временным файлом файл ключа ")

                            My.Computer.FileSystem.MoveFile(tmpFilePath, keyFilePath, True)

                            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.спасибоЗаВыборИнформацияОлицензииУспешноЗагружена), "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Close()
                        End If
                        Return True
                    Else
                        PublicSub.Nlogger.Debug("Временный файл имеет некорретный формат")
                    End If

                Else
                    PublicSub.Nlogger.Debug("Временный файл пуст")
                End If
            End If

        Catch webEx As WebException
            ' A 404 for this ID, while the current key still has more than 40 days to run, reports
            ' the error, deletes the key file and ends the process; other web errors fall through
            ' to Return False.
            If webEx.Status = WebExceptionStatus.ProtocolError Then
                Dim errResp As System.Net.HttpWebResponse = DirectCast(webEx.Response, HttpWebResponse)

                If errResp.StatusCode = Net.HttpStatusCode.NotFound Then
                    If date_End.AddDays(-40) > Now Then
                        ZidiumHelper.sendError(webEx, "Ключ не найден на сервере!")

                        PublicSub.Nlogger.Debug("crash")

                        IO.File.Delete(keyFilePath)
                        Environment.Exit(0)
                    End If

                End If
            End If
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка загрузки ключа лицензии")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Refuses when the key.annular file exists, or when the data folder's age is outside 0 to 30
    ''' days. The trial is counted from the folder's creation: a folder made 12 days ago gives an
    ''' end date 18 days from now. The ID, USER, EMAIL and DATE fields are joined, their MD5 is
    ''' appended after "HASH:", and the result is encrypted into the key file; True comes back only
    ''' after the registry mark is also written.
    ''' </summary>
    Private Function GenerateDemoLicence() As Boolean
        Try

            Dim annluareCheck_file As String = Funcs.Paths.AppDataPath & "\key.annular"
            If IO.File.Exists(annluareCheck_file) Then
                PublicSub.Nlogger.Debug("annulare exists")
                Return False
            End If

            PublicSub.Nlogger.Debug("Предоставляю пробный период")

            ' Fractional days, so the end date computed below keeps part-day precision until it is
            ' formatted.
            Dim dirCreated As Double = (Now() - KEY.folderCreationTime(Funcs.Paths.AppDataPath)).TotalDays

            If dirCreated > 30 Then
                PublicSub.Nlogger.Debug("Отказ в генерации демо лицензии 2")
                Return False
            ElseIf dirCreated < 0 Then
                PublicSub.Nlogger.Debug("fail 3")
                Return False
            End If

            Dim lic_FIO As String = "ДЕМО ВЕРСИЯ"
            Dim lic_mail As String = "demo@vendor.example"

            ' Formatting as dd.MM.yyyy drops the time of day.
            Dim DateEndValue As String = Now.AddDays(30 - dirCreated).ToString("dd.MM.yyyy")
            Dim licVlaue As String = "ID:" & KEY.getTellavelID("key.tellavel") & "USER:" & lic_FIO & "EMAIL:" & lic_mail & "DATE:" & DateEndValue
            Dim hash As String = getMD5Hash(licVlaue)
            Dim finalText As String = licVlaue & "HASH:" & hash

            Dim cryptValue As String = KEY.cryptKEY(finalText)

            IO.File.WriteAllText(Funcs.Paths.AppDataPath & "\key.tellavel", cryptValue)

            PublicSub.Nlogger.Debug("Демо лицензия успешно сформирована")

            ' The registry mark is set only after the key file has been written.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\PelleLor\TELLAVEL.Market", "1", Crypto.CryptInfo("true"))

            Return True


        Catch ex As Exception
            frm_errorMsg.error("Ошибка генерации демо-лицензии", ex, False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Encoding.ASCII turns every non-ASCII character, such as the Cyrillic trial user name, into
    ''' "?" before hashing, so any matching hash has to encode the text the same way. Returns an
    ''' empty string on failure.
    ''' </summary>
    Public Function getMD5Hash(strToHash As String) As String
        Try
            Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)
            bytesToHash = md5Obj.ComputeHash(bytesToHash)
            Dim strHash As String = String.Empty
            For Each b As Byte In bytesToHash
                ' Two lowercase hex digits per byte give 32 characters for the 16-byte digest.
                strHash &= b.ToString("x2")
            Next
            Return strHash

        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения хэша MD5", ex, False)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' The button's label means "remind later"; closing still goes through the FormClosed check for
    ''' a missing key.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        frm_msgToSupport._show("", "")
    End Sub

    Private Sub lbl_showQR_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_showQR.LinkClicked
        frm_qbsIdQRcode.ShowDialog()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

End Class
End Namespace
