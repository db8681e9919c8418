' Stores and reads application settings as text in small XML files under the configs folder of the
' application data path, and keeps a few numeric values in the database. Every file-backed setting
' lives at root/section/key inside a named file. The nested classes and structures describe each
' setting as a {section, key, file} triple and pass it to the private params property, whose
' getter calls getSetup and whose setter calls setSetup. getSetup answers from a shared per-file
' XmlDocument cache for five known files, loading each on first use, and returns the errValue
' sentinel when a file, section or key is missing or on any error. Each typed property then
' substitutes its own default and converts the text. setSetup serializes writers on lockObj, locks
' the file, creates whatever is missing, rewrites the file and replaces the cached document;
' updateConfigsCache reloads that cache from disk.
Imports System.IO
Imports System.Net
Imports System.Xml


Namespace RenviZo
''' <summary>
''' Holds only shared members and nested types, so it is used as a namespace of settings and never
''' instantiated. The nested types group settings by topic; most of them differ only in the triple
''' they pass to params and in the default they return when the key is absent.
''' </summary>
Public Class CyvaZa
    ''' <summary>
    ''' Sentinel returned by getSetup for a missing file, section or key and for any read error.
    ''' Every getter compares against it before converting, so a setting whose stored text is
    ''' exactly this word cannot be told apart from one that was never written.
    ''' </summary>
    Public Const errValue As String = "ERROR"
    ''' <summary>
    ''' Per-file document cache, filled by getSetup on the first read, replaced by setSetup after
    ''' each successful write and by updateConfigsCache. Only these five files are cached; any other
    ''' file name is read from disk on every call.
    ''' </summary>
    Private Shared zLocalConfigXml As XmlDocument
    Private Shared zDevicesXml As XmlDocument
    Private Shared zDesignXml As XmlDocument
    Private Shared zConfigXml As XmlDocument
    Private Shared zNetWorkXml As XmlDocument
    ''' <summary>
    ''' File names relative to the configs folder. They double as cache selectors in the Select Case
    ''' blocks, so a caller must pass exactly these strings for caching to apply. Design.xml has no
    ''' constant and is matched by its literal text in each block.
    ''' </summary>
    Private Const localConfig As String = "Local Config.xml"
    Private Const configIni As String = "Config.xml"
    Private Const devicesIni As String = "Devices.xml"
    Private Const netWorkIni As String = "NetWork.xml"
    ''' <summary>
    ''' FRpaths.xml is not one of the cached names, so every FRpaths getter opens and parses the
    ''' file again.
    ''' </summary>
    Private Const FRpathINI As String = "FRpaths.xml"

    ''' <summary>
    ''' Serializes setSetup calls inside this process, so two writes never interleave their load,
    ''' modify and save steps on the same file.
    ''' </summary>
    Private Shared lockObj As New Object

    ''' <summary>
    ''' Adapter used by every file-backed property. The array must hold section, key and file name
    ''' in that order. Reading returns getSetup's text or errValue. Writing calls setSetup with the
    ''' default configs folder and drops its Boolean result, so a failed save is reported only
    ''' through the log written by setSetup.
    ''' </summary>
    Private Shared Property params(param As String()) As String
        Get
            Return getSetup(param(0), param(1), param(2))
        End Get
        Set(value As String)
            setSetup(param(0), param(1), value, param(2))
        End Set
    End Property

#Region "setup"
    ''' <summary>
    ''' Writes one value to root/razd/key of the given file and returns True on success. With
    ''' inConfigsPath True the file name is joined to the configs folder; otherwise file is taken as
    ''' a full path. Missing folders, the file, the section and the key are all created on demand,
    ''' so a first write on a fresh install succeeds. Any exception is logged together with the
    ''' file, section, key and value, and the method returns False.
    ''' </summary>
    Public Shared Function setSetup(razd As String, key As String, value As String, file As String,
                                    Optional inConfigsPath As Boolean = True) As Boolean
        ' Declared outside the Try so the Catch block can still dispose the handle when loading or
        ' saving throws.
        Dim file1 As FileStream = Nothing
        Try
            SyncLock lockObj
                Dim xd As New XmlDocument
                ' Example: file Devices.xml with inConfigsPath True gives
                ' AppDataPath\configs\Devices.xml; with inConfigsPath False the file argument must
                ' already be a complete path.
                Dim path = If(inConfigsPath, Funcs.Paths.AppDataPath + "\configs\" + file, file)
                Dim infoReader As System.IO.FileInfo
                infoReader = New System.IO.FileInfo(path)
                Dim nm = infoReader.DirectoryName
                ' Creates the configs folder on the first write, so no installer step is needed
                ' for it.
                If Not IO.Directory.Exists(nm) Then IO.Directory.CreateDirectory(nm)
                ' A new file gets an empty root element because every lookup below starts from
                ' SelectSingleNode("root"). A file whose top element has another name makes that
                ' call return Nothing, the chained call throws, and the write ends in the Catch
                ' with False.
                If Not IO.File.Exists(path) Then IO.File.WriteAllText(path, "<root>" + vbNewLine + "</root>")
                ' Opened for read and write so one handle loads, truncates and saves the document
                ' while the range lock is held.
                file1 = New FileStream(path, FileMode.Open, FileAccess.ReadWrite)
                ' FileStream.Lock keeps other processes from the locked byte range until the
                ' stream is closed, so a second instance cannot write the same file mid-update.
                file1.Lock(0, file1.Length)
                xd.Load(file1)
                Dim razdNode As XmlNode
                ' razd and key are evaluated as XPath expressions relative to root, so they must
                ' be valid element names; anything else throws and is handled by the Catch.
                razdNode = xd.SelectSingleNode("root").SelectSingleNode(razd)
                ' A missing section is created as a child of root, so repeated writes to the same
                ' section never create duplicates.
                If IsNothing(razdNode) Then
                    razdNode = xd.CreateElement(razd)
                    xd.SelectSingleNode("root").AppendChild(razdNode)
                End If
                Dim keyNode As XmlNode
                keyNode = razdNode.SelectSingleNode(key)
                ' Only the first matching key node is updated; a new key is appended at the end of
                ' its section.
                If IsNothing(keyNode) Then
                    keyNode = xd.CreateElement(key)
                    razdNode.AppendChild(keyNode)
                End If
                ' InnerText escapes markup characters when saving, so any text, including angle
                ' brackets, comes back unchanged through getSetup.
                keyNode.InnerText = value
                ' Truncating before saving is required: without SetLength(0) a shorter document
                ' would leave the tail of the old content after the new closing tag and the file
                ' would no longer parse. Position is reset because SetLength does not move it back
                ' to the start.
                file1.SetLength(0)
                file1.Position = 0
                xd.Save(file1)
                ' Replaces the cached document with the one just saved, so the next getSetup sees
                ' the new value without reloading. The match is on the file argument exactly, so
                ' writes through a full path with inConfigsPath False, and writes to FRpaths.xml,
                ' leave every cache untouched.
                Select Case file
                    Case localConfig
                        zLocalConfigXml = xd
                    Case devicesIni
                        zDevicesXml = xd
                    Case "Design.xml"
                        zDesignXml = xd
                    Case configIni
                        zConfigXml = xd
                    Case netWorkIni
                        zNetWorkXml = xd
                End Select
                ' Closing releases the byte-range lock. It happens inside SyncLock, so the next
                ' writer in this process opens the file only after the previous lock is gone.
                file1.Flush()
                file1.Close()
                file1.Dispose()
            End SyncLock
            Return True
        Catch ex As Exception
            ' Disposing here also releases the range lock when the failure happened after Lock was
            ' taken.
            If Not IsNothing(file1) Then
                file1.Dispose()
            End If
            ' The debug line records the exact inputs of the failed write; the error line that
            ' follows carries the exception.
            PublicSub.Nlogger.Debug("set setup, file: " + file + ", razd: " + razd + ", key: " + key + ", value: " + value)
            PublicSub.Nlogger.Error(ex, "Не удалось сохранить настройки")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reloads the five cached files from the configs folder, for use when they may have changed on
    ''' disk outside setSetup. A missing file is skipped and its previous cached document stays in
    ''' place. The first exception stops the loop: files handled before it are already replaced,
    ''' later ones keep their old cache, and False is returned after logging.
    ''' </summary>
    Public Shared Function updateConfigsCache() As Boolean
        Try
            Dim files = {localConfig, configIni, devicesIni, netWorkIni, "Design.xml"}
            For Each file In files
                Dim xd As New XmlDocument
                Dim path = Funcs.Paths.AppDataPath + "\configs\" + file
                If Not IO.File.Exists(path) Then
                    Continue For
                Else
                    ' Opened read-only and closed right after loading, so no handle stays open
                    ' between reloads.
                    Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                        xd.Load(fl)
                    End Using

                    Select Case file
                        Case localConfig
                            zLocalConfigXml = xd
                        Case configIni
                            zConfigXml = xd
                        Case devicesIni
                            zDevicesXml = xd
                        Case netWorkIni
                            zNetWorkXml = xd
                        Case "Design.xml"
                            zDesignXml = xd
                    End Select
                End If
            Next
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось обновить кэш настроек из файла")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the text of root/razd/key, or errValue when the file, section or key is missing or
    ''' anything throws. For the five cached files the stored document is used once present;
    ''' otherwise the file is loaded and, for those files only, kept in the cache. The result is
    ''' never Nothing, so callers may call string methods such as ToLower on it directly.
    ''' </summary>
    Public Shared Function getSetup(razd As String, key As String, file As String,
                                    Optional inConfigsPath As Boolean = True) As String
        Try
            ' Same path rule as setSetup; the path is only used when the cache for that file is
            ' empty or the file is not one of the cached ones.
            Dim path = If(inConfigsPath, Funcs.Paths.AppDataPath + "\configs\" + file, file)

            Dim xd As New XmlDocument
            Select Case file
                Case localConfig
                    If IsNothing(zLocalConfigXml) Then
                        ' A missing file returns errValue without caching anything, so the next
                        ' read looks for the file again and picks it up once setSetup has created
                        ' it.
                        If Not IO.File.Exists(path) Then Return errValue

                        Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                            xd.Load(fl)
                        End Using
                        zLocalConfigXml = xd
                    Else
                        xd = zLocalConfigXml
                    End If
                Case devicesIni
                    If IsNothing(zDevicesXml) Then
                        If Not IO.File.Exists(path) Then Return errValue

                        Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                            xd.Load(fl)
                        End Using
                        zDevicesXml = xd
                    Else
                        xd = zDevicesXml
                    End If
                Case "Design.xml"
                    If IsNothing(zDesignXml) Then
                        If Not IO.File.Exists(path) Then Return errValue

                        Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                            xd.Load(fl)
                        End Using
                        zDesignXml = xd
                    Else
                        xd = zDesignXml
                    End If
                Case configIni
                    If IsNothing(zConfigXml) Then
                        If Not IO.File.Exists(path) Then Return errValue

                        Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                            xd.Load(fl)
                        End Using
                        zConfigXml = xd
                    Else
                        xd = zConfigXml
                    End If
                Case netWorkIni
                    If IsNothing(zNetWorkXml) Then
                        If Not IO.File.Exists(path) Then Return errValue

                        Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                            xd.Load(fl)
                        End Using
                        zNetWorkXml = xd
                    Else
                        xd = zNetWorkXml
                    End If
                ' Files outside the cache, FRpaths.xml among them, are parsed from disk on every
                ' call, so their reads always reflect the file but cost a full load each time.
                Case Else
                    If Not IO.File.Exists(path) Then Return errValue

                    Using fl As New FileStream(path, FileMode.Open, FileAccess.Read)
                        xd.Load(fl)
                    End Using
            End Select

            Dim razdNode As XmlNode
            ' If the document has no root element the chained call throws, and the Catch below
            ' also returns errValue.
            razdNode = xd.SelectSingleNode("root").SelectSingleNode(razd)
            If IsNothing(razdNode) Then Return errValue

            Dim keyNode As XmlNode
            keyNode = razdNode.SelectSingleNode(key)
            If IsNothing(keyNode) Then Return errValue

            ' An empty key element yields the empty string, which is returned as is and not
            ' treated as missing; getters that convert it to a number or Boolean will then fail
            ' the conversion.
            Return keyNode.InnerText
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при получении настройки. файл: " + file + ", раздел: " + razd + ", ключ: " + key)
            Return errValue
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Настройки базы данных
    ''' </summary>
    Structure dbConfigs
        ''' <summary>
        ''' Reads or writes one row of table config_numeric, keyed by column parametr. Single quotes
        ''' in p are doubled so the name fits inside the SQL string literal, e.g. O'Day becomes
        ''' O''Day. The getter reports error True when no row exists; the setter inserts when no row
        ''' exists and updates otherwise, using only value.value.
        ''' </summary>
        Shared Property dbNumericConfig(p As String) As result
            Get
                Dim dt As DataTable
                dt = SQL.SQLSelect("SELECT value FROM config_numeric WHERE parametr='" + Replace(p, "'", "''") + "'").Tables(0)
                If dt.Rows.Count = 0 Then Return New result With {.error = True}

                ' Only the first row is read if several rows share the same parametr; the value is
                ' converted to Decimal on assignment.
                Return New result With {.value = dt.Rows(0).Item(0), .error = False}
            End Get
            Set(value As result)
                Dim dt As DataTable
                dt = SQL.SQLSelect("SELECT value FROM config_numeric WHERE parametr='" + Replace(p, "'", "''") + "'").Tables(0)
                ' The existence check decides between INSERT and UPDATE, since an UPDATE on a
                ' missing row would change nothing and the value would be lost.
                If dt.Rows.Count = 0 Then
                    SQL.SQLInsertUpdate("INSERT INTO config_numeric (parametr, value) VALUES " +
                                    "('" + Replace(p, "'", "''") + "', '" + Funcs.SummSQL(value.value) + "')", True)
                Else
                    SQL.SQLInsertUpdate("UPDATE config_numeric SET value=" + Funcs.SummSQL(value.value) +
                                    " WHERE parametr='" + Replace(p, "'", "''") + "'", True)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Return type of dbNumericConfig; error lets callers tell "no row" apart from a stored 0,
        ''' which a bare Decimal could not express.
        ''' </summary>
        Class result
            Public value As Decimal
            Public [error] As Boolean = False
        End Class
    End Structure

#Region "Настройки раздела ""Скидка"""
    ''' <summary>
    ''' Discount and bonus settings. The two birthday values come from the database through
    ''' dbConfigs; everything else is read from section Discount of Local Config.xml.
    ''' </summary>
    Structure discount
#Region "Константы"

        Private Const razd As String = "Discount"

#End Region

#Region "Переменные классов"

        ''' <summary>
        ''' Plain parameter names for config_numeric rather than file triples, because these two
        ''' settings live in the database.
        ''' </summary>
        Private Shared sBirthDiscount As String = "birthdayDiscount"
        Private Shared sBirthPeriod As String = "birthdayPeriod"
        ''' <summary>
        ''' Each triple is section, key and file in the order params expects.
        ''' </summary>
        Private Shared sNotGiveBonusOnCardPayment As String() = {razd, "notGiveBonusOnCardPayment", localConfig}
        Private Shared sBonusForSaleWithBonus As String() = {razd, "bonusForSaleWithBonus", localConfig}
        Private Shared sNotSetBonusForBonus As String() = {razd, "notSetBonusForBonus", localConfig}
        Private Shared sMaximumDepositPay As String() = {razd, "maximumDepositPay", localConfig}
        Private Shared sDepositSystemOn As String() = {razd, "depositSystemOn", localConfig}
        Private Shared sMaxDiscount As String() = {razd, "maxDiscount", localConfig}
        Private Shared sDisableDiscountOverProfit As String() = {razd, "disableDiscountOverProfit", localConfig}
        Private Shared sDisableHandsDicounst As String() = {razd, "disableHandsDiscount", localConfig}

#End Region ' Переменные классов

#Region "День рождения"

        ''' <summary>
        ''' Returns -1 when the database has no row, which callers can tell apart from any stored
        ''' discount of 0 or more. The setter always writes, inserting the row on first use.
        ''' </summary>
        Public Shared Property birthdayDiscount As Decimal
            Get
                Dim res = dbConfigs.dbNumericConfig(sBirthDiscount)
                If res.error Then Return -1
                Return res.value
            End Get
            Set(value As Decimal)
                dbConfigs.dbNumericConfig(sBirthDiscount) = New dbConfigs.result With {.value = value}
            End Set
        End Property
        ''' <summary>
        ''' Falls back to 3 when no row exists. The stored Decimal is converted to Integer on return
        ''' with VB rounding to even, so 2.5 becomes 2 and 3.5 becomes 4.
        ''' </summary>
        Public Shared Property birthdayPeriod As Integer
            Get
                Dim res = dbConfigs.dbNumericConfig(sBirthPeriod)
                If res.error Then Return 3

                Return res.value
            End Get
            Set(value As Integer)
                dbConfigs.dbNumericConfig(sBirthPeriod) = New dbConfigs.result With {.value = value}
            End Set
        End Property

#End Region

#Region "Бонусная система"


        ''' <summary>
        ''' Pattern used by most Boolean getters: a missing key gives False, otherwise the text is
        ''' converted with VB string-to-Boolean rules, so True or False in any letter case and
        ''' numbers (0 is False, any other number True) work, while other text raises a conversion
        ''' error to the caller. This one has no setter here.
        ''' </summary>
        Public Shared ReadOnly Property notGiveBonusOnCardPayment As Boolean
            Get
                Dim res = params(sNotGiveBonusOnCardPayment)
                Return res <> errValue AndAlso res
            End Get
        End Property
        ''' <summary>
        ''' When the key is missing the value is derived from notSetBonusForBonus: True gives 1,
        ''' False or missing gives 0. Once a value has been written that flag is no longer
        ''' consulted. Stored text is converted to Integer on return.
        ''' </summary>
        Public Shared Property bonusForSaleWithBonus As Integer
            Get
                Dim res = params(sBonusForSaleWithBonus)

                If res = errValue Then
                    If notSetBonusForBonus Then Return 1 Else Return 0
                End If

                Return res
            End Get
            Set(value As Integer)
                params(sBonusForSaleWithBonus) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Private and read-only; its only use is supplying the fallback for bonusForSaleWithBonus.
        ''' </summary>
        Private Shared ReadOnly Property notSetBonusForBonus As Boolean
            Get
                Dim res = params(sNotSetBonusForBonus)
                Return res <> errValue AndAlso res
            End Get
        End Property
#End Region

#Region "Система депозитов"

        ''' <summary>
        ''' Defaults to 100 when missing. The setter stores Decimal.ToString in the current culture
        ''' and the getter converts back the same way, so the value round-trips only while the
        ''' culture's decimal separator stays the same.
        ''' </summary>
        Public Shared Property maximumDepositPay As Decimal
            Get
                Dim res = params(sMaximumDepositPay)
                If res = errValue Then Return 100
                Return res
            End Get
            Set(value As Decimal)
                params(sMaximumDepositPay) = value.ToString
            End Set
        End Property

        ''' <summary>
        ''' When the key is missing the database decides: if deposit_rules has any row with
        ''' is_deleted 0, the option counts as on and a debug line is logged; otherwise it is off.
        ''' The derived value is not written back, so the query runs on every read until the setter
        ''' stores a value.
        ''' </summary>
        Public Shared Property depositSystemOn As Boolean
            Get
                Dim res = params(sDepositSystemOn)

                If res = errValue Then
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT id FROM deposit_rules WHERE is_deleted=0").Tables(0)
                    ' The Nothing check guards the table from SQL.SQLSelect before its rows are
                    ' counted.
                    If Not IsNothing(dt) Then
                        If dt.Rows.Count > 0 Then
                            PublicSub.Nlogger.Debug("включаю опцию depositSystem, т.к. есть правила начисления баллов")
                            res = "true"
                        End If
                    End If
                End If

                ' At this point res is either errValue, the text "true" set above, or the stored
                ' text, which is converted as in the other Boolean getters.
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sDepositSystemOn) = value.ToString
            End Set
        End Property

#End Region

#Region "Скидки"

        ''' <summary>
        ''' Defaults to 100 when missing; stored text is converted to Decimal with the current
        ''' culture on return.
        ''' </summary>
        Public Shared Property maxDiscount As Decimal
            Get
                Dim res = params(sMaxDiscount)

                If res = errValue Then Return 100

                Return res
            End Get
            Set(value As Decimal)
                params(sMaxDiscount) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Missing key reads as False; the setter writes True or False through Boolean.ToString,
        ''' which the getter converts back.
        ''' </summary>
        Public Shared Property disableDiscountOverProfit As Boolean
            Get
                Dim res = params(sDisableDiscountOverProfit)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sDisableDiscountOverProfit) = value.ToString
            End Set
        End Property
        Public Shared Property disableHandsDiscount As Boolean
            Get
                Dim res = params(sDisableHandsDicounst)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sDisableHandsDicounst) = value.ToString
            End Set
        End Property

#End Region


    End Structure
#End Region

#Region "Настройки раздела ""Шаблоны документов"""
    ''' <summary>
    ''' Template folder settings kept in FRpaths.xml, which is outside the document cache. Each
    ''' getter joins rootFR, the stored folder name or a built-in default name, and a trailing
    ''' backslash.
    ''' </summary>
    Structure FRpaths
#Region "Константы"

        Private Const razd As String = "FRpath"

#End Region

#Region "Переменные классов"

        ''' <summary>
        ''' Computed once when the structure is first used, from the application data path at that
        ''' moment; later changes to that path are not reflected.
        ''' </summary>
        Private Shared rootFR As String = Funcs.Paths.AppDataPath + "\TemplatesFR\"
        Private Shared sCashMemo As String() = {razd, "cashMemo", FRpathINI}
        Private Shared sAlcJournal As String() = {razd, "alcJournal", FRpathINI}
        Private Shared sLable As String() = {razd, "label", FRpathINI}

#End Region ' Переменные классов

#Region "Кассовый чек"
        ''' <summary>
        ''' Example: with nothing stored the result is AppDataPath\TemplatesFR\cash-memo\. The
        ''' setter stores the value as given, and the getter always prefixes rootFR and appends a
        ''' backslash, so the stored value is a folder name relative to the templates root.
        ''' </summary>
        Public Shared Property cashMemo() As String
            Get
                Dim res = params(sCashMemo)

                Return rootFR + If(res = errValue, "cash-memo", res) + "\"
            End Get
            Set(ByVal value As String)
                params(sCashMemo) = value
            End Set
        End Property
#End Region

#Region "Журнал алкогольной продукции"
        ''' <summary>
        ''' Same composition as cashMemo with default folder name alcJournal.
        ''' </summary>
        Public Shared Property alcJournal() As String
            Get
                Dim res = params(sAlcJournal)
                Return rootFR + If(res = errValue, "alcJournal", res) + "\"
            End Get
            Set(ByVal value As String)
                params(sAlcJournal) = value
            End Set
        End Property
#End Region

#Region "Ярлык"
        ''' <summary>
        ''' Same composition as cashMemo; the default folder name is Lable while the key is label.
        ''' </summary>
        Public Shared Property label() As String
            Get
                Dim res = params(sLable)
                Return rootFR + If(res = errValue, "Lable", res) + "\"
            End Get
            Set(ByVal value As String)
                params(sLable) = value
            End Set
        End Property
#End Region

    End Structure

#End Region

#Region "Настройки раздела ""Главные"""
    ''' <summary>
    ''' General settings from section Main, split per key between Local Config.xml and Config.xml,
    ''' plus cash-box and balance amounts held in the database. searchDelay and partnerId keep a
    ''' copy in shared fields after the first read.
    ''' </summary>
    Class main
#Region "Константы"
        Private Const razd As String = "Main"
#End Region

#Region "Переменные классов"
        Private Shared sWorkMode As String() = {razd, "workMode", localConfig}
        Private Shared sUploadNonCryptBase As String() = {razd, "uploadNonCryptBase", localConfig}
        Private Shared sSearchDelay As String() = {razd, "searchDelay", localConfig}
        ''' <summary>
        ''' In-memory copy of searchDelay; a value of 0 counts as not loaded yet.
        ''' </summary>
        Private Shared zSearchDelay As Integer
        Private Shared sLastRun As String() = {razd, "Last_run", configIni}
        Private Shared sNonFiscForTelsadex As String() = {razd, "nonFiscalForTelsadex", localConfig}
        Private Shared sShutDownOnExit As String() = {razd, "shutdownPConExit", localConfig}
        Private Shared sTryToUpdate As String() = {razd, "tryToUpdate", localConfig}
        Private Shared sGoodsPhotosPath As String() = {razd, "goodsPhotoPath", localConfig}
        Private Shared sBetaChanel As String() = {razd, "BetaChanel", localConfig}
        Private Shared sUseNonStandartBarcodes As String() = {razd, "allowUseNonstandartBarcodes", localConfig}
        Private Shared sAllowAlphabetBarcode As String() = {razd, "allowAlphabetBarcode", localConfig}
        Private Shared sRecalcSummInBox As String() = {razd, "RecalcSummInBox", localConfig}
        Private Shared sRoundSummsToRouble As String() = {razd, "roundSummsToRouble", localConfig}
        Private Shared sPrintExtDocs As String() = {razd, "printExtDocs", localConfig}
        Private Shared sCommentForSale As String() = {razd, "commentForSale", localConfig}
        Private Shared sAlertOnBigDiscount As String() = {razd, "alertOnBigDiscount", localConfig}
        Private Shared sTandemPoint As String() = {razd, "tandemPoint", localConfig}
        Private Shared sTestMode As String() = {razd, "testMode", localConfig}
        Private Shared sStartWorkTime As String() = {razd, "startWorkTime", configIni}
        Private Shared sCorrectExit As String() = {razd, "correctExit", localConfig}
        Private Shared sChangeCountInSalesAfterReturn As String() = {razd, "changeCountInSalesAfterReturn", configIni}
        Private Shared sUseGramsForWeight As String() = {razd, "useGramsForWeight", localConfig}
        Private Shared sRequestCountForAllGoods As String() = {razd, "requestCountForAllGoods", localConfig}
        Private Shared sUseExtPayMethods As String() = {razd, "useExtPayMethods", configIni}
        Private Shared sAllowReturnsWithoutComment As String() = {razd, "allowReturnsWithoutComment", localConfig}
        Private Shared sDefaultPayMethod As String() = {razd, "defaultPayMethod", localConfig}
        Private Shared sAllowSalesWithZero As String() = {razd, "allowSalesWithZero", configIni}
        Private Shared sPartnerId As String() = {razd, "partnerId", localConfig}
        ''' <summary>
        ''' Nothing until the first read of partnerId; afterwards holds the stored id or an empty
        ''' string.
        ''' </summary>
        Private Shared zPartnerId As String
        Private Shared sAutoUpdate As String() = {razd, "autoUpdate", localConfig}
#End Region ' Переменные классов

        ''' <summary>
        ''' Accepts either the mode name or its digit, case-insensitively: home or 1, shop or 2,
        ''' cafe or 3. Missing text reads as error and, like any unknown text, yields none. The
        ''' setter writes the enum name, e.g. shop, which the getter recognises.
        ''' </summary>
        Public Shared Property workMode() As CyvaZa.workModes
            Get
                ' ToLower is safe here because getSetup never returns Nothing.
                Dim str As String = params(sWorkMode).ToLower()
                Select Case str
                    Case "home", "1"
                        Return CyvaZa.workModes.home
                    Case "shop", "2"
                        Return CyvaZa.workModes.shop
                    Case "cafe", "3"
                        Return CyvaZa.workModes.cafe
                    Case Else
                        Return CyvaZa.workModes.none
                End Select
            End Get
            Set(ByVal value As CyvaZa.workModes)
                ' The trace line records each change of mode before it is saved.
                PublicSub.Nlogger.Trace("Записываю режим работы: " + value.ToString)
                params(sWorkMode) = value.ToString
            End Set
        End Property

        Public Shared Property uploadNonCryptBase As Boolean
            Get
                Dim res = params(sUploadNonCryptBase)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sUploadNonCryptBase) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Reads the file only while the cached field is 0 (Nothing for an Integer), then keeps the
        ''' value; default 500 when missing. The setter updates the field first and then the file,
        ''' so the new value is used in this process even if saving fails.
        ''' </summary>
        Public Shared Property searchDelay As Integer
            Get
                If zSearchDelay = Nothing Then
                    Debug.WriteLine("sd is nothing")
                    Dim sd = params(sSearchDelay)
                    zSearchDelay = If(sd = errValue, 500, sd)
                End If

                Return zSearchDelay
            End Get
            Set(ByVal value As Integer)
                zSearchDelay = value
                params(sSearchDelay) = value.ToString()
            End Set
        End Property
        ''' <summary>
        ''' Stored as a short date string, so the time of day is lost, and converted back with the
        ''' current culture. When missing, the current date and time are returned, so a first run
        ''' looks like a run happening now.
        ''' </summary>
        Public Shared Property lastRun As Date
            Get
                Dim res = params(sLastRun)
                Return If(res = errValue, Now(), res)
            End Get
            Set(ByVal value As Date)
                params(sLastRun) = value.ToShortDateString
            End Set
        End Property
        ''' <summary>
        ''' No setter here; the key is read from Local Config.xml with the usual False default.
        ''' </summary>
        Public Shared ReadOnly Property nonFiscalForTelsadex As Boolean
            Get
                Dim res = params(sNonFiscForTelsadex)
                Return res <> errValue AndAlso res
            End Get
        End Property
        Public Shared Property shutdownOnExit As Boolean
            Get
                Dim res = params(sShutDownOnExit)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sShutDownOnExit) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Integer counter stored as text; 0 when missing.
        ''' </summary>
        Public Shared Property tryToUpdate As Integer
            Get
                Dim res = params(sTryToUpdate)
                Return If(res = errValue, 0, res)
            End Get
            Set(ByVal value As Integer)
                params(sTryToUpdate) = value.ToString
            End Set
        End Property

        ''' <summary>
        ''' Default is the Goods\images folder under the application data path, computed on each
        ''' read, so it follows changes to that path.
        ''' </summary>
        Public Shared Property goodsPhotosPath As String
            Get
                Dim res = params(sGoodsPhotosPath)
                Return If(res = errValue, Funcs.Paths.AppDataPath + "\Goods\images", res)
            End Get
            Set(ByVal value As String)
                params(sGoodsPhotosPath) = value
            End Set
        End Property

        Public Shared Property updateBetaChanel As Boolean
            Get
                Dim res = params(sBetaChanel)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sBetaChanel) = value.ToString
            End Set
        End Property

        ''' <summary>
        ''' Missing key reads as False; stored text converts as in the other Boolean getters.
        ''' </summary>
        Public Shared Property useNonStandartBarcode As Boolean
            Get
                Dim res = params(sUseNonStandartBarcodes)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sUseNonStandartBarcodes) = value.ToString
            End Set
        End Property

        Public Shared Property allowAlphabetBarcode As Boolean
            Get
                Dim res = params(sAllowAlphabetBarcode)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property
        ''' <summary>
        ''' Missing key reads as False; the setter stores Boolean text.
        ''' </summary>
        Public Shared Property recalcSummInBox As Boolean
            Get
                Dim res = params(sRecalcSummInBox)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sRecalcSummInBox) = value.ToString
            End Set
        End Property

        ''' <summary>
        ''' One key holds three kinds of value: missing or false gives -1, true gives 1, and any
        ''' other text is converted to Decimal and returned. Matching is case-insensitive; errValue
        ''' is lowered too so it matches the lowered text. The setter always writes a number, e.g.
        ''' 0.5 in the current culture, so True/False only appear when written by other code.
        ''' </summary>
        Public Shared Property roundSummsToRouble As Decimal
            Get
                Dim res = params(sRoundSummsToRouble).ToLower
                Select Case res
                    Case errValue.ToLower, "false"
                        Return -1
                    Case "true" : Return 1
                    Case Else
                        Return res
                End Select
            End Get
            Set(ByVal value As Decimal)
                params(sRoundSummsToRouble) = value.ToString
            End Set
        End Property
        Public Shared Property printExtDocs As Boolean
            Get
                Dim res = params(sPrintExtDocs)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sPrintExtDocs) = value.ToString
            End Set
        End Property
        Public Shared Property commentForSale As Boolean
            Get
                Dim res = params(sCommentForSale)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sCommentForSale) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Opposite default to most flags: a missing key reads as True, and only stored text
        ''' converting to False turns the option off.
        ''' </summary>
        Public Shared Property alertOnBigDiscount As Boolean
            Get
                Dim res = params(sAlertOnBigDiscount)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sAlertOnBigDiscount) = value.ToString
            End Set
        End Property
        Public Shared Property tandemPoint As Boolean
            Get
                Dim res = params(sTandemPoint)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sTandemPoint) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Missing key reads as False; the setter writes Boolean text to Local Config.xml.
        ''' </summary>
        Public Shared Property testMode As Boolean
            Get
                Dim res = params(sTestMode)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sTestMode) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Only hour and minute are meaningful; they are placed on a fixed calendar date so callers
        ''' can compare times of day. Stored as HH:mm; missing gives 7:00.
        ''' </summary>
        Public Shared Property startWortTime As DateTime
            Get
                Dim res = params(sStartWorkTime)
                If res = errValue Then Return New DateTime(2000, 01, 01, 7, 0, 0)
                ' Example: stored 09:30 splits into hour 9 and minute 30. Text without a colon
                ' makes index 1 fail and the exception reaches the caller.
                Dim hour As Integer = res.Split(":")(0)
                Dim min As Integer = res.Split(":")(1)
                Return New DateTime(2000, 01, 01, hour, min, 0)
            End Get
            Set(ByVal value As DateTime)
                params(sStartWorkTime) = value.ToString("HH:mm")
            End Set
        End Property

        ''' <summary>
        ''' Cash in the box, either global (sectionId -1, row MoneyInBox of config_numeric) or per
        ''' section (column summ_in_box of sections). The getter returns 0 unless exactly one row is
        ''' found.
        ''' </summary>
        Public Shared Property moneyInBox(Optional sectionId As Integer = -1) As Decimal
            Get
                If sectionId = -1 Then
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT value FROM config_numeric WHERE parametr='MoneyInBox'").Tables(0)
                    Return If(dt.Rows.Count = 1, dt.Rows(0).Item(0), 0)
                Else
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT summ_in_box FROM sections WHERE id=" & sectionId).Tables(0)
                    Return If(dt.Rows.Count = 1, dt.Rows(0).Item(0), 0)
                End If
            End Get
            Set(ByVal value As Decimal)
                PublicSub.Nlogger.Debug("Изменение суммы в кассе для секции " + sectionId.ToString +
                                             ". Установлено значение16 " + Hex(value * 100))
                If sectionId = -1 Then
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT value FROM config_numeric WHERE parametr='MoneyInBox'").Tables(0)
                    ' The setter applies the change as an increment of value minus the current
                    ' amount instead of writing value directly. Example: stored 150 and new value
                    ' 200 produce value=value+(50), leaving 200. The current amount is read
                    ' through the getter right before the statement is built.
                    If dt.Rows.Count = 1 Then
                        SQL.SQLInsertUpdate("UPDATE config_numeric SET value=value+(" &
                                              Funcs.SummSQL(value - moneyInBox) & ") WHERE parametr='MoneyInBox'", True)
                    Else
                        ' With no row yet the amount is inserted as is, so the first assignment
                        ' also creates the parameter.
                        SQL.SQLInsertUpdate("INSERT INTO config_numeric (parametr, value) VALUES " &
                                              "('MoneyInBox', '" & Funcs.SummSQL(value) & "')", True)
                    End If

                Else
                    ' Per section only an UPDATE is issued with the same increment rule; if no
                    ' section with that id exists, nothing is written.
                    SQL.SQLInsertUpdate("UPDATE sections SET summ_in_box=summ_in_box+(" & Funcs.SummSQL(value - moneyInBox(sectionId)) &
                        ") WHERE id=" & sectionId, True)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Same storage and increment rules as moneyInBox, using row balance of config_numeric for
        ''' sectionId -1 or column balance of sections otherwise.
        ''' </summary>
        Public Shared Property balance(Optional sectionId As Integer = -1) As Decimal
            Get
                If sectionId = -1 Then
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT value FROM config_numeric WHERE parametr='balance'").Tables(0)
                    Return If(dt.Rows.Count = 1, dt.Rows(0).Item(0), 0)
                Else
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT balance FROM sections WHERE id=" & sectionId).Tables(0)
                    Return If(dt.Rows.Count = 1, dt.Rows(0).Item(0), 0)
                End If
            End Get
            Set(ByVal value As Decimal)
                If sectionId = -1 Then
                    Dim dt As DataTable
                    dt = SQL.SQLSelect("SELECT value FROM config_numeric WHERE parametr='balance'").Tables(0)
                    If dt.Rows.Count = 1 Then
                        ' Example: current balance 80 and new value 50 produce value=value+(-30);
                        ' the parentheses keep the negative delta valid in the SQL text.
                        SQL.SQLInsertUpdate("UPDATE config_numeric SET value=value+(" & Funcs.SummSQL(value - balance) &
                                              ") WHERE parametr='balance'", True)
                    Else
                        SQL.SQLInsertUpdate("INSERT INTO config_numeric (parametr, value) VALUES " &
                                              "('balance', '" & Funcs.SummSQL(value) & "')", True)
                    End If
                Else
                    SQL.SQLInsertUpdate("UPDATE sections SET balance=balance+(" & Funcs.SummSQL(value - balance(sectionId)) &
                        ") WHERE id=" & sectionId, True)
                End If
            End Set
        End Property
        ''' <summary>
        ''' Defaults to True when missing, so a fresh install reads as having exited correctly.
        ''' </summary>
        Public Shared Property correctExit As Boolean
            Get
                Dim res = params(sCorrectExit)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sCorrectExit) = value.ToString()
            End Set
        End Property
        ''' <summary>
        ''' Kept in Config.xml rather than Local Config.xml; a missing key reads as True.
        ''' </summary>
        Public Shared Property changeCountInSalesAfterReturn As Boolean
            Get
                Dim res = params(sChangeCountInSalesAfterReturn)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sChangeCountInSalesAfterReturn) = value.ToString()
            End Set
        End Property
        Public Shared Property useGramsForWeight As Boolean
            Get
                Dim res = params(sUseGramsForWeight)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sUseGramsForWeight) = value.ToString()
            End Set
        End Property

        Public Shared Property requestCountForAllGoods As Boolean
            Get
                Dim res = params(sRequestCountForAllGoods)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sRequestCountForAllGoods) = value.ToString
            End Set
        End Property

        ''' <summary>
        ''' Kept in Config.xml; missing reads as False, which also forces defaultPayMethod to 0.
        ''' </summary>
        Public Shared Property useExtPayMethods As Boolean
            Get
                Dim res = params(sUseExtPayMethods)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sUseExtPayMethods) = value.ToString()
            End Set
        End Property

        Public Shared Property allowReturnsWithoutComments As Boolean
            Get
                Dim res = params(sAllowReturnsWithoutComment)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sAllowReturnsWithoutComment) = value.ToString()
            End Set
        End Property

        ''' <summary>
        ''' Returns 0 whenever useExtPayMethods is off, regardless of the stored value; otherwise
        ''' the stored number, or 0 when missing.
        ''' </summary>
        Public Shared Property defaultPayMethod As Integer
            Get
                If Not useExtPayMethods Then Return 0

                Dim res = params(sDefaultPayMethod)
                Return If(res = errValue, 0, res)
            End Get
            Set(value As Integer)
                params(sDefaultPayMethod) = value.ToString()
            End Set
        End Property
        ''' <summary>
        ''' Kept in Config.xml; missing key reads as False.
        ''' </summary>
        Public Shared Property allowSalesWithZero As Boolean
            Get
                Dim res = params(sAllowSalesWithZero)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sAllowSalesWithZero) = value.ToString()
            End Set
        End Property
        ''' <summary>
        ''' The first read caches the stored id, or an empty string when missing; since the field is
        ''' then no longer Nothing, the file is not consulted again in this process. The setter
        ''' updates both the field and the file.
        ''' </summary>
        Public Shared Property partnerId As String
            Get
                If IsNothing(zPartnerId) Then
                    Dim res = params(sPartnerId)
                    zPartnerId = If(res = errValue, String.Empty, res)
                End If
                Return zPartnerId
            End Get
            Set(value As String)
                zPartnerId = value
                params(sPartnerId) = value
            End Set
        End Property
        ''' <summary>
        ''' Defaults to True when missing; only stored False text disables it.
        ''' </summary>
        Public Shared Property autoUpdate As Boolean
            Get
                Dim res = params(sAutoUpdate)
                Return res = errValue OrElse res
            End Get
            Set(value As Boolean)
                params(sAutoUpdate) = value.ToString()
            End Set
        End Property

        ''' <summary>
        ''' Nested inside main and using its section name Main, so these keys sit in the same
        ''' section of Local Config.xml as main's own keys and must not reuse their names.
        ''' </summary>
        Structure egais
#Region "Константы"
#End Region

#Region "Переменные классов"
            Private Shared sEgais As String() = {razd, "egais", localConfig}
            Private Shared sFsrar_id As String() = {razd, "fsrar_id", localConfig}

            Private Shared sUtmUrl As String() = {razd, "utm_url", localConfig}

            Private Shared sSendSales As String() = {razd, "send_sales", localConfig}
            Private Shared sStokcDraftBeerInDal As String() = {razd, "stockDraftBeerInDal", localConfig}
#End Region ' Переменные классов
            ''' <summary>
            ''' Missing key reads as False, so the feature stays off until explicitly enabled.
            ''' </summary>
            Public Shared Property isOn As Boolean
                Get
                    Dim res = params(sEgais)
                    Return res <> errValue AndAlso res
                End Get
                Set(ByVal value As Boolean)
                    params(sEgais) = value.ToString
                End Set
            End Property
            ''' <summary>
            ''' Returns an empty string when missing; the stored text is returned without checks.
            ''' </summary>
            Public Shared Property fsrar_id As String
                Get
                    Dim res = params(sFsrar_id)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(ByVal value As String)
                    params(sFsrar_id) = value
                End Set
            End Property

            ''' <summary>
            ''' Returns a fixed local URL when nothing is stored; stored text is returned as is.
            ''' </summary>
            Public Shared Property utmUrl As String
                Get
                    Dim res = params(sUtmUrl)
                    Return If(res = errValue, "http://localhost:8080", res)
                End Get
                Set(ByVal value As String)
                    params(sUtmUrl) = value
                End Set
            End Property

            ''' <summary>
            ''' Defaults to True when missing, unlike the other flags in this structure.
            ''' </summary>
            Public Shared Property sendSales As Boolean
                Get
                    Dim res = params(sSendSales)
                    Return res = errValue OrElse res
                End Get
                Set(ByVal value As Boolean)
                    params(sSendSales) = value.ToString
                End Set
            End Property
            Public Shared Property stockDraftBeerInDal As Boolean
                Get
                    Dim res = params(sStokcDraftBeerInDal)
                    Return res <> errValue AndAlso res
                End Get
                Set(ByVal value As Boolean)
                    params(sStokcDraftBeerInDal) = value.ToString
                End Set
            End Property
        End Structure

    End Class

#End Region

#Region "Настройки поиска"
    ''' <summary>
    ''' Which fields product search looks in, all in section Search of Local Config.xml. inId,
    ''' inBarcode and inName default to True when missing; the five extra fields default to False.
    ''' Only inId uses a triple declared here; the rest use the arrays in cFiles.search.
    ''' </summary>
    Structure search
#Region "Переменные классов"
        Private Shared sSearchInId As String() = {"Search", "inId", localConfig}
#End Region ' Переменные классов

#Region "Поиск по ID"
        ''' <summary>
        ''' Missing key reads as True; only stored False text turns this search field off.
        ''' </summary>
        Public Shared Property inId As Boolean
            Get
                Dim res = params(sSearchInId)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sSearchInId) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск по штрихкоду"
        Public Shared Property inBarcode As Boolean
            Get
                Dim res = params(cFiles.search.inBarcode)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inBarcode) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск по наименованию"
        Public Shared Property inName As Boolean
            Get
                Dim res = params(cFiles.search.inName)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inName) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск доп. поля №1"
        ''' <summary>
        ''' The five extra-field flags share one pattern: missing reads as False, and each uses its
        ''' own key inExt1 to inExt5.
        ''' </summary>
        Public Shared Property inExt1 As Boolean
            Get
                Dim res = params(cFiles.search.inExt1)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inExt1) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск доп. поля №2"
        Public Shared Property inExt2 As Boolean
            Get
                Dim res = params(cFiles.search.inExt2)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inExt2) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск доп. поля №3"
        Public Shared Property inExt3 As Boolean
            Get
                Dim res = params(cFiles.search.inExt3)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inExt3) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск доп. поля №4"
        Public Shared Property inExt4 As Boolean
            Get
                Dim res = params(cFiles.search.inExt4)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inExt4) = value.ToString
            End Set
        End Property
#End Region

#Region "Поиск доп. поля №5"
        Public Shared Property inExt5 As Boolean
            Get
                Dim res = params(cFiles.search.inExt5)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.search.inExt5) = value.ToString
            End Set
        End Property
#End Region

    End Structure
#End Region

#Region "Дополнительно"
    ''' <summary>
    ''' Additional options that also use section Main, mixing Config.xml and Local Config.xml per
    ''' key. Because the section name matches main's, a key name reused here and in main within the
    ''' same file would address the same element.
    ''' </summary>
    Structure ext
#Region "Константы"
        Private Const razd As String = "Main"
#End Region

#Region "Переменные классов"
        Private Shared sShowInfoAfterPessTotal As String() = {razd, "showInfoAfterPressTotal", configIni}
        Private Shared sSaleFromWaybill As String() = {razd, "saleFromWaybill", configIni}
        Private Shared sBarcodeHarvester As String() = {razd, "barcodeHarvester", configIni}
        Private Shared sZidium As String() = {razd, "zidium", localConfig}
        Private Shared sJourPeriod As String() = {razd, "journalDefaultPeriod", configIni}
        Private Shared sRequestCountInWriteOff As String() = {razd, "requestCountInWriteOff", configIni}
        Private Shared sRequestCountInMove As String() = {razd, "requestCountInMove", configIni}
        Private Shared sRequestCountInReserv As String() = {razd, "requestCountInReserv", configIni}
        Private Shared sInpriceRule As String() = {razd, "inpriceRule", configIni}
        Private Shared sFastSearchEAN As String() = {razd, "fastSearchEAN", localConfig}
        Private Shared s4digitsInPrice As String() = {razd, "fourDigitsInPrice", localConfig}
        Private Shared sOldInPriceToWaybill As String() = {razd, "oldInPriceToWaybill", localConfig}
        Private Shared sNotAskCountInWaybill As String() = {razd, "notAskCountInWaybill", localConfig}
#End Region ' Переменные классов

#Region "Окно подтверждения при нажатии на кнопку <Итог>"
        ''' <summary>
        ''' Integer mode stored as text in Config.xml; 0 when missing.
        ''' </summary>
        Public Shared Property showInfoAfterPressTotal As Integer
            Get
                Dim res = params(sShowInfoAfterPessTotal)
                Return If(res = errValue, 0, res)
            End Get
            Set(ByVal value As Integer)
                params(sShowInfoAfterPessTotal) = value.ToString
            End Set
        End Property
#End Region

#Region "Продажи со склада по накладной"
        ''' <summary>
        ''' Read-only; missing key reads as False.
        ''' </summary>
        Public Shared ReadOnly Property saleFromWaybill As Boolean
            Get
                Dim res = params(sSaleFromWaybill)
                Return res <> errValue AndAlso res
            End Get
        End Property
#End Region

#Region "Сборщик штрихкодов"
        Public Shared Property barcodeHarvester As Boolean
            Get
                Dim res = params(sBarcodeHarvester)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sBarcodeHarvester) = value.ToString
            End Set
        End Property
#End Region

#Region "Отправка данных о работе в Zidium"

        ''' <summary>
        ''' Defaults to True when missing; stored in Local Config.xml while most of this structure
        ''' uses Config.xml.
        ''' </summary>
        Public Shared Property zidium As Boolean
            Get
                Dim res = params(sZidium)
                Return res = errValue OrElse res
            End Get
            Set(value As Boolean)
                params(sZidium) = value.ToString
            End Set
        End Property

#End Region

#Region "Журналы"

#Region "Период по умолчанию"
        ''' <summary>
        ''' Integer stored in Config.xml; 0 when missing.
        ''' </summary>
        Public Shared Property journalDefaultPeriod As Integer
            Get
                Dim res = params(sJourPeriod)
                Return If(res = errValue, 0, res)
            End Get
            Set(ByVal value As Integer)
                params(sJourPeriod) = value.ToString
            End Set
        End Property
#End Region

#End Region

#Region "Запрашивать количество в документах"
        Public Shared Property requestCountInWriteOff As Boolean
            Get
                Dim res = params(sRequestCountInWriteOff)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sRequestCountInWriteOff) = value.ToString
            End Set
        End Property
        Public Shared Property requestCountInMove As Boolean
            Get
                Dim res = params(sRequestCountInMove)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sRequestCountInMove) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Unlike the write-off and move flags above, a missing key here reads as True.
        ''' </summary>
        Public Shared Property requestCountInReserv As Boolean
            Get
                Dim res = params(sRequestCountInReserv)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sRequestCountInReserv) = value.ToString
            End Set
        End Property
#End Region

#Region "Правило указания вх. цены при приходе"
        ''' <summary>
        ''' avg and fifo are recognised case-insensitively; missing or any other text gives last,
        ''' the first enum member. The setter writes the enum name, e.g. fifo, which the getter
        ''' reads back.
        ''' </summary>
        Public Shared Property inpriceRule As CyvaZa.ext.inpriceTypes
            Get
                Dim res = params(sInpriceRule).ToLower
                Select Case res
                    Case "avg"
                        Return inpriceTypes.avg
                    Case "fifo"
                        Return inpriceTypes.fifo
                    Case Else
                        Return inpriceTypes.last
                End Select
            End Get
            Set(ByVal value As CyvaZa.ext.inpriceTypes)
                params(sInpriceRule) = value.ToString
            End Set
        End Property
#End Region

#Region "Быстрый поиск по ean13"

        ''' <summary>
        ''' Missing key reads as False; stored in Local Config.xml.
        ''' </summary>
        Public Shared Property fastSearchEan13 As Boolean
            Get
                Dim res = params(sFastSearchEAN)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sFastSearchEAN) = value.ToString
            End Set
        End Property

#End Region

#Region "Автонумерация накладных"

        ''' <summary>
        ''' Uses the triple from cFiles.ext, so the key lives in section Main of Config.xml.
        ''' </summary>
        Public Shared Property autoNumerateWaybills As Boolean
            Get
                Dim res = params(cFiles.ext.autoNumerateWaybills)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.ext.autoNumerateWaybills) = value.ToString
            End Set
        End Property


#End Region

#Region "Четыре хвостовых знака к цене при печати ярлычков"

        ''' <summary>
        ''' Missing key reads as False; the setter stores Boolean text.
        ''' </summary>
        Public Shared Property fourDigitsInPrice As Boolean
            Get
                Dim res = params(s4digitsInPrice)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(s4digitsInPrice) = value.ToString
            End Set
        End Property

#End Region

#Region "Старая цена в поступлении"

        ''' <summary>
        ''' Missing key reads as False.
        ''' </summary>
        Public Shared Property oldInPriceToWaybill As Boolean
            Get
                Dim res = params(sOldInPriceToWaybill)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sOldInPriceToWaybill) = value.ToString
            End Set
        End Property

#End Region

#Region "В накладной товары не считаются"

        ''' <summary>
        ''' Missing key reads as False.
        ''' </summary>
        Public Shared Property notAskCountInWaybill As Boolean
            Get
                Dim res = params(sNotAskCountInWaybill)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sNotAskCountInWaybill) = value.ToString
            End Set
        End Property

#End Region

#Region "Правило указания вх. цены при приходе"
        ''' <summary>
        ''' Persisted by name through inpriceRule, so renaming a member would make saved values read
        ''' as last.
        ''' </summary>
        Public Enum inpriceTypes
            last
            avg
            fifo
        End Enum
#End Region

    End Structure
#End Region

#Region "Настройки ""Кафе"""
    ''' <summary>
    ''' Cafe screen options in section Cafe of Local Config.xml. Most flags default to False when
    ''' missing; showPhotosOnMenu, isTouchScreen and autoResumeToHome default to True.
    ''' </summary>
    Structure cafe
#Region "Константы"

        Private Const razd As String = "Cafe"

#End Region

#Region "Переменные классов"

        Private Shared sNotAskReasonOnDeleteGood As String() = {razd, "notAskReasonOnDeleteGood", localConfig}
        Private Shared sCommentsForItems As String() = {razd, "commentsEnable", localConfig}
        Private Shared sMenuButtonWidth As String() = {razd, "menuButtonWidth", localConfig}
        Private Shared sDisableTableAndPerson As String() = {razd, "disableTableAndPerson", localConfig}
        Private Shared sClientPanel As String() = {razd, "clientPanel", localConfig}
        Private Shared sDisablePrintOnMainForm As String() = {razd, "disablePrintOnMainForm", localConfig}
        Private Shared sShowPhotosOnMenu As String() = {razd, "showPhotosOnMenu", localConfig}
        Private Shared sShowStockInCafe As String() = {razd, "showStockInCafe", localConfig}
        Private Shared sIsTouchScreen As String() = {razd, "isTouchScreen", localConfig}
        Private Shared sQuickWork As String() = {razd, "quickWork", localConfig}
        Private Shared sAutoResumeToHome As String() = {razd, "autoResumeToHome", localConfig}
        Private Shared sSearchInExtFields As String() = {razd, "searchInExtFields", localConfig}

#End Region

#Region "Функция <Не спрашивать причину удаления товара>"

        ''' <summary>
        ''' Missing key reads as False.
        ''' </summary>
        Public Shared Property NotAskReasonOnDeleteGood As Boolean
            Get
                Dim res = params(sNotAskReasonOnDeleteGood)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sNotAskReasonOnDeleteGood) = value.ToString
            End Set
        End Property

#End Region

#Region "Функция <Комментарии к позиции в чеке>"
        Public Shared Property commentsEnable As Boolean
            Get
                Dim res = params(sCommentsForItems)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sCommentsForItems) = value.ToString
            End Set
        End Property
#End Region

#Region "Ширина кнопки меню"
        ''' <summary>
        ''' Width as an Integer stored as text; 200 when missing.
        ''' </summary>
        Public Shared Property menuButtonWidth As Integer
            Get
                Dim res = params(sMenuButtonWidth)
                Return If(res = errValue, 200, res)
            End Get
            Set(ByVal value As Integer)
                params(sMenuButtonWidth) = value.ToString
            End Set
        End Property
#End Region

#Region "Отключить '<Столик><Официант>'"
        Public Shared Property disableTableAndPerson As Boolean
            Get
                Dim res = params(sDisableTableAndPerson)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sDisableTableAndPerson) = value.ToString
            End Set
        End Property
#End Region

#Region "Клиентская панель"
        Public Shared Property clientPanel As Boolean
            Get
                Dim res = params(sClientPanel)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sClientPanel) = value.ToString
            End Set
        End Property
#End Region

#Region "Доступ к функции <Печать> на главном окне"
        Public Shared Property disablePrintOnMainForm As Boolean
            Get
                Dim res = params(sDisablePrintOnMainForm)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sDisablePrintOnMainForm) = value.ToString
            End Set
        End Property
#End Region

#Region "Показывать фотографии в меню (при наличии их в товаре)"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property showPhotosOnMenu As Boolean
            Get
                Dim res = params(sShowPhotosOnMenu)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sShowPhotosOnMenu) = value.ToString
            End Set
        End Property
#End Region

#Region "Показывать остатки позиции при продажах на кухне"
        Public Shared Property showStockInCafe As Boolean
            Get
                Dim res = params(sShowStockInCafe)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sShowStockInCafe) = value.ToString
            End Set
        End Property

#End Region

#Region "Тачскрин"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property isTouchScreen As Boolean
            Get
                Dim res = params(sIsTouchScreen)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sIsTouchScreen) = value.ToString
            End Set
        End Property
#End Region

#Region "Быстрая работа"
        Public Shared Property quickWork As Boolean
            Get
                Dim res = params(sQuickWork)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sQuickWork) = value.ToString
            End Set
        End Property
#End Region

#Region "Авто-возврат на домашний стол"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property autoResumeToHome As Boolean
            Get
                Dim res = params(sAutoResumeToHome)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sAutoResumeToHome) = value.ToString
            End Set
        End Property

#End Region

#Region "Производить поиск по всем доп. полям"
        ''' <summary>
        ''' Missing key reads as False; the key name is searchInExtFields while the property name is
        ''' singular.
        ''' </summary>
        Public Shared Property searchInExtField As Boolean
            Get
                Dim res = params(sSearchInExtFields)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sSearchInExtFields) = value.ToString
            End Set
        End Property

#End Region

    End Structure
#End Region

#Region "Настройки ""Резервное копирование"""
    ''' <summary>
    ''' Backup options in section BackUp of Local Config.xml. create and path use triples from
    ''' cFiles.backUp; the two period settings use triples declared here.
    ''' </summary>
    Structure backUp
#Region "Переменные классов"
        Private Shared sPeriod As String() = {"BackUp", "createPeriod", localConfig}
        Private Shared sSavePeriod As String() = {"BackUp", "savePeriod", localConfig}

#End Region ' Переменные классов

#Region "Создание резервных копий"
        ''' <summary>
        ''' Defaults to True when missing, so backups are on until switched off.
        ''' </summary>
        Public Shared Property create As Boolean
            Get
                Dim res = params(cFiles.backUp.create)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.backUp.create) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' The default is a fixed folder under the user's documents. The default is computed on
        ''' every read, even when a stored path exists and is returned instead.
        ''' </summary>
        Public Shared Property path As String
            Get
                Dim res = params(cFiles.backUp.path)
                Dim defaultValue As String
                ' If looking up the documents folder throws, the first two characters of the
                ' system directory (its drive, e.g. C:) become the base instead.
                Try
                    defaultValue = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\TELLAVEL-Market_BackUp"
                Catch
                    defaultValue = Environment.SystemDirectory.Substring(0, 2) + "\TELLAVEL-Market_BackUp"
                End Try
                Return If(res = errValue, defaultValue, res)
            End Get
            Set(ByVal value As String)
                params(cFiles.backUp.path) = value
            End Set
        End Property
        ''' <summary>
        ''' Integer period stored as text; 0 when missing.
        ''' </summary>
        Public Shared Property createPeriod As Integer
            Get
                Dim res = params(sPeriod)
                Return If(res = errValue, 0, res)
            End Get
            Set(ByVal value As Integer)
                params(sPeriod) = value.ToString
            End Set
        End Property

#End Region

#Region "Сохранять резервные копии за "
        ''' <summary>
        ''' Integer period stored as text; 30 when missing.
        ''' </summary>
        Public Shared Property savePeriod As Integer
            Get
                Dim res = params(sSavePeriod)
                Return If(res = errValue, 30, res)
            End Get
            Set(ByVal value As Integer)
                params(sSavePeriod) = value.ToString
            End Set
        End Property

#End Region

    End Structure
#End Region

#Region "Настройки ""Локальная сеть"""
    ''' <summary>
    ''' Local network role and connection settings, the only ones stored in NetWork.xml.
    ''' </summary>
    Structure netWork
#Region "Константы"
#End Region

#Region "Переменные классов"
        Private Const razd As String = "NetWork"
        Private Shared sState As String() = {razd, "state", netWorkIni}
        Private Shared sBigBuffer As String() = {razd, "bigBuffer", netWorkIni}
        Private Shared sServerIP As String() = {razd, "serverIP", netWorkIni}

#End Region ' Переменные классов

#Region "Состояние"
        ''' <summary>
        ''' Matching is case-sensitive on server and client, which is exactly what the setter writes
        ''' through the enum name; missing or other text gives off.
        ''' </summary>
        Public Shared Property state As CyvaZa.netWorkState
            Get
                Dim res = params(sState)
                Select Case res
                    Case "server"
                        Return CyvaZa.netWorkState.server
                    Case "client"
                        Return CyvaZa.netWorkState.client
                    Case Else
                        Return CyvaZa.netWorkState.off
                End Select
            End Get
            Set(ByVal value As CyvaZa.netWorkState)
                params(sState) = value.ToString
            End Set
        End Property
#End Region

#Region "БОльшие буфер обмена"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property bigBuffer As Boolean
            Get
                Dim res = params(sBigBuffer)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sBigBuffer) = value.ToString
            End Set
        End Property
#End Region

#Region "IP адрес серверной машины"
        ''' <summary>
        ''' IP адрес серверной машины
        ''' </summary>
        Public Shared Property serverIP As IPAddress
            Get
                ' A fixed address is parsed when nothing is stored; stored text that is not a
                ' valid IP address makes IPAddress.Parse throw to the caller. The setter writes
                ' IPAddress.ToString, which parses back.
                Dim res = params(sServerIP)
                Return If(res = errValue, IPAddress.Parse("192.168.0.1"), IPAddress.Parse(res))
            End Get
            Set(ByVal value As IPAddress)
                params(sServerIP) = value.ToString
            End Set
        End Property
#End Region

    End Structure
#End Region

#Region "Настройки 'Регионал'"
    ''' <summary>
    ''' Language and country settings in section Regional of Local Config.xml; the language triple
    ''' comes from cFiles.regionals.
    ''' </summary>
    Structure Regional
#Region "Константы"
        ''' <summary>
        ''' Persisted by name through country; the getter recognises ru, ua and az and maps
        ''' everything else to other.
        ''' </summary>
        Enum countries
            RU
            UA
            AZ
            other
        End Enum
        Private Shared sCountry As String() = {"Regional", "country", localConfig}
#End Region

        ''' <summary>
        ''' Returns a fixed language name when missing; stored text is returned unchanged.
        ''' </summary>
        Public Shared Property Lang As String
            Get
                Dim res = params(cFiles.regionals.lang)
                Return If(res = errValue, "Русский", res)
            End Get
            Set(value As String)
                params(cFiles.regionals.lang) = value
            End Set
        End Property

        ''' <summary>
        ''' Stored text is matched case-insensitively against ru, ua and az; unrecognised text gives
        ''' other. The setter writes the enum name, e.g. UA.
        ''' </summary>
        Public Shared Property country As CyvaZa.Regional.countries
            Get
                Dim res = params(sCountry)
                ' With nothing stored the country is inferred from Funcs.ParnterInfo: two specific
                ' partner values map to UA and AZ, any other to RU. The inferred value is not
                ' saved, so the lookup repeats on each read.
                If res = errValue Then
                    Dim info As New Funcs.ParnterInfo
                    Select Case info.partner
                        Case Funcs.ParnterInfo.Partners.qualerioGroup : Return countries.UA
                        Case Funcs.ParnterInfo.Partners.ixvaDor : Return countries.AZ
                        Case Else
                            Return countries.RU
                    End Select
                End If
                Select Case res.ToLower
                    Case "ru" : Return countries.RU
                    Case "ua" : Return countries.UA
                    Case "az" : Return countries.AZ
                    Case Else
                        Return countries.other
                End Select
            End Get
            Set(ByVal value As CyvaZa.Regional.countries)
                params(sCountry) = value.ToString
            End Set
        End Property


    End Structure
#End Region

#Region "Компания"
    ''' <summary>
    ''' Company details in section Company of Local Config.xml. Every text getter returns an empty
    ''' string when the key is missing.
    ''' </summary>
    Class company
#Region "Константы"
        Private Const razd As String = "Company"
#End Region

#Region "Переменные классов"
        Private Shared sInfo As String() = {razd, "Info", localConfig}
        Private Shared sName As String() = {razd, "Name", localConfig}
        Private Shared sPointName As String() = {razd, "PointName", localConfig}
        Private Shared sPublicPointName As String() = {razd, "PublicPointName", localConfig}
        Private Shared sInn As String() = {razd, "inn", localConfig}
        Private Shared sKpp As String() = {razd, "kpp", localConfig}
        Private Shared sOgrn As String() = {razd, "ogrn", localConfig}
        Private Shared sAddress As String() = {razd, "address", localConfig}
        Private Shared sPhone As String() = {razd, "phone", localConfig}
        Private Shared sRs As String() = {razd, "rs", localConfig}
        Private Shared sBik As String() = {razd, "bik", localConfig}
        Private Shared sBank As String() = {razd, "bank", localConfig}
        Private Shared sKs As String() = {razd, "ks", localConfig}

#End Region ' Переменные классов

#Region "Информация"
        ''' <summary>
        ''' Line breaks are stored as the literal text &lt;br&gt; and turned back into line breaks
        ''' on reading. Example: two lines A and B are saved as A&lt;br&gt;B. A &lt;br&gt; typed by
        ''' the user is also turned into a line break on reading.
        ''' </summary>
        Public Shared Property Info As String
            Get
                Dim res = params(sInfo)
                Return If(res = errValue, String.Empty, Replace(res, "<br>", vbNewLine))
            End Get
            Set(ByVal value As String)
                params(sInfo) = Replace(value, vbNewLine, "<br>")
            End Set
        End Property
#End Region

#Region "Название"
        Public Shared Property name() As String
            Get
                Dim res = params(sName)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sName) = value
            End Set
        End Property
#End Region

#Region "Название точки"
        Public Shared Property pointName As String
            Get
                Dim res = params(sPointName)
                Return (If(res = errValue, String.Empty, res)).ToString
            End Get
            Set(ByVal value As String)
                params(sPointName) = value
            End Set
        End Property
#End Region
#Region "Название точки (публичное)"
        Public Shared Property publicPointName As String
            Get
                Dim res = params(sPublicPointName)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sPublicPointName) = value
            End Set
        End Property
#End Region
#Region "ИНН"
        ''' <summary>
        ''' A value from KEY.key_INN with non-zero length takes precedence; only when it returns
        ''' zero-length text is the stored setting used. The setter writes the file only, so a
        ''' stored value stays hidden while KEY.key_INN returns text.
        ''' </summary>
        Public Shared Property inn() As String
            Get
                Dim keyINN As String = KEY.key_INN("key.tellavel")
                If keyINN.Length > 0 Then
                    Return keyINN
                Else
                    Dim res = params(sInn)
                    Return If(res = errValue, String.Empty, res)
                End If
            End Get
            Set(ByVal value As String)
                params(sInn) = value
            End Set
        End Property
#End Region

#Region "КПП"
        Public Shared Property kpp() As String
            Get
                Dim res = params(sKpp)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sKpp) = value
            End Set
        End Property
#End Region

#Region "ОГРН"
        Public Shared Property ogrn() As String
            Get
                Dim res = params(sOgrn)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sOgrn) = value
            End Set
        End Property
#End Region

#Region "Адрес"
        ''' <summary>
        ''' The setter flattens line breaks into spaces and the getter does not restore them, so
        ''' multi-line input comes back as a single line.
        ''' </summary>
        Public Shared Property address() As String
            Get
                Dim res = params(sAddress)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sAddress) = Replace(value, vbNewLine, " ")
            End Set
        End Property
#End Region

#Region "Телефон"
        Public Shared Property phone() As String
            Get
                Dim res = params(sPhone)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sPhone) = value
            End Set
        End Property
#End Region

#Region "Расчетный счет"
        Public Shared Property rs() As String
            Get
                Dim res = params(sRs)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sRs) = value
            End Set
        End Property
#End Region

#Region "БИК банка"
        Public Shared Property bik() As String
            Get
                Dim res = params(sBik)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sBik) = value
            End Set
        End Property
#End Region

#Region "Наименование банка"
        Public Shared Property bank As String
            Get
                Dim res = params(sBank)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sBank) = value
            End Set
        End Property
#End Region

#Region "Корреспондентский счет"

        Public Shared Property ks As String
            Get
                Dim res = params(sKs)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sKs) = value
            End Set
        End Property

#End Region

    End Class
#End Region

#Region "Свойство товаров"
    ''' <summary>
    ''' Price and extra-column settings of section GoodsProperty in Config.xml. The indexed
    ''' properties build their key from the number through cFiles.goodsProp.
    ''' </summary>
    Public Class goodsProperty

#Region "Цены"
#Region "Использование цен"
        ''' <summary>
        ''' Использование цены CIS
        ''' </summary>
        Public Shared Property PriceCIsOn() As Boolean
            Get
                Dim res = params(cFiles.goodsProp.priceCisOn)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(cFiles.goodsProp.priceCisOn) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Использование цены 2-5
        ''' </summary>
        ''' <param name="priceNum">Номер цены 2-5</param>
        Public Shared Property PriceIsOn(priceNum As Integer) As Boolean
            Get
                ' Example: priceNum 3 reads key Price3isOn; a missing key reads as False.
                Dim res = params(cFiles.goodsProp.priceIsOn(priceNum))
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(cFiles.goodsProp.priceIsOn(priceNum)) = value.ToString
            End Set
        End Property
#End Region

#Region "Наименование цены"
        ''' <summary>
        ''' Наименование цены 2-5
        ''' </summary>
        ''' <param name="priceNum">Номер цены 2-5</param>
        Public Shared Property PriceName(priceNum As Integer) As String
            Get
                ' With nothing stored, the name is a fixed prefix followed by the number, e.g. the
                ' prefix and 4 for price 4.
                Dim res = params(cFiles.goodsProp.priceName(priceNum))
                Return If(res = errValue, "Доп. цена " & priceNum.ToString, res)
            End Get
            Set(ByVal value As String)
                params(cFiles.goodsProp.priceName(priceNum)) = value
            End Set
        End Property
#End Region
#End Region

#Region "Доп. поля"
#Region "Использование доп. полей"
        Public Shared Property ExtCollumnIsOn(collumnNum As Integer) As Boolean
            Get
                ' Example: collumnNum 2 reads key ExtCollumn2isOn; missing reads as False.
                Dim res = params(cFiles.goodsProp.extColumnIsOn(collumnNum))
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(cFiles.goodsProp.extColumnIsOn(collumnNum)) = value.ToString
            End Set
        End Property
#End Region

#Region "Наименование колонки"
        ''' <summary>
        ''' The default comes from a five-entry list indexed by collumnNum - 1, so defaults exist
        ''' for columns 1 to 5; any other number with no stored name throws
        ''' IndexOutOfRangeException. Example: column 3 with nothing stored returns the third entry.
        ''' </summary>
        Public Shared Property ExtCollumnName(collumnNum As Integer) As String
            Get
                Dim res = params(cFiles.goodsProp.extColumnName(collumnNum))
                Dim def() As String = _
                        {"Артикул", "Страна", "Производитель", "Размер", "Цвет"}
                Return If(res = errValue, def(collumnNum - 1), res)
            End Get
            Set(Value As String)
                params(cFiles.goodsProp.extColumnName(collumnNum)) = Value
            End Set
        End Property
#End Region
#End Region

    End Class
#End Region

#Region "Синхронизация справочника 'Клиенты'"
    ''' <summary>
    ''' Client directory options in section clients of Local Config.xml, including extra client
    ''' fields addressed by number.
    ''' </summary>
    Public Class clients
#Region "Константы"
        Private Const razd As String = "clients"
#End Region

#Region "Переменные классов"
        Private Shared sSycnClientKey As String() = {razd, "syncClientsKey", localConfig}
        Private Shared sUseShortNames As String() = {razd, "useShortNames", localConfig}
        Private Shared sSyncClients As String() = {razd, "syncClients", localConfig}
#End Region ' Переменные классов

#Region "Ключ синхронизации"
        ''' <summary>
        ''' Only the exact lowercase texts card and phone are recognised, which is what the setter
        ''' writes through the enum name; anything else, missing included, gives card.
        ''' </summary>
        Public Shared Property syncClientsKey As CyvaZa.clients.syncClientsKeys
            Get
                Dim res = params(sSycnClientKey)
                Select Case res
                    Case "card"
                        Return syncClientsKeys.card
                    Case "phone"
                        Return syncClientsKeys.phone
                End Select
                Return syncClientsKeys.card
            End Get
            Set(ByVal value As CyvaZa.clients.syncClientsKeys)
                params(sSycnClientKey) = value.ToString
            End Set
        End Property

#End Region

#Region "Использование сокращенных фио"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property useShortNames As Boolean
            Get
                Dim res = params(sUseShortNames)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sUseShortNames) = value.ToString
            End Set
        End Property
#End Region

#Region "Синхронизировать клиентов с сервером"
        ''' <summary>
        ''' Параметр отвечает за синхронизацию клиентов между рабочей точкой и тандемом
        ''' </summary>
        Public Shared Property syncClients As Boolean
            Get
                Dim res = params(sSyncClients)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sSyncClients) = value.ToString
            End Set
        End Property
#End Region

#Region "Доп. поля"

#Region "Использование"
        ''' <summary>
        ''' The triple is built on each call. Example: extId 4 reads key ext4isOn in section
        ''' clients; missing reads as False.
        ''' </summary>
        Public Shared Property extIsOn(extId As Integer) As Boolean
            Get
                Dim res = params({razd, "ext" & extId & "isOn", localConfig})
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params({razd, "ext" & extId & "isOn", localConfig}) = value.ToString
            End Set
        End Property
#End Region

#Region "Наименование"
        ''' <summary>
        ''' With nothing stored, the name is a fixed prefix followed by the id, e.g. the prefix and
        ''' 2 for extId 2.
        ''' </summary>
        Public Shared Property extName(extId As Integer) As String
            Get
                Dim res = params({razd, "ext" & extId & "name", localConfig})
                Return If(res = errValue, "Доп. поле " & extId, res)
            End Get
            Set(ByVal Value As String)
                params({razd, "ext" & extId & "name", localConfig}) = Value
            End Set
        End Property
#End Region

#End Region

#Region "Перечисления"

        ''' <summary>
        ''' Persisted by name through syncClientsKey.
        ''' </summary>
        Enum syncClientsKeys
            card
            phone
        End Enum

#End Region

    End Class

#End Region

#Region "Настройки ""Дизайн"""
    ''' <summary>
    ''' Display options kept in section Design of Local Config.xml; the separately cached Design.xml
    ''' is not used by this class.
    ''' </summary>
    Public Class design
#Region "Константы"
        Private Const razd As String = "Design"
#End Region
#Region "Переменные классов"
        Private Shared sHideSaleSummOnMain As String() = {razd, "hideSaleSummOnMain", localConfig}
        Private Shared sUseOtherIcoForFav As String() = {razd, "useDifferentIcoForFav", localConfig}
        Private Shared sFavsOnMainCount As String() = {razd, "favoritesOnMain", localConfig}
        Private Shared sShowHekp As String() = {razd, "showHelp", localConfig}
        Private Shared sSaveSortOrder As String() = {razd, "saveSortOrder", localConfig}
        Private Shared sDescSort As String() = {razd, "descOrderSort", localConfig}
        Private Shared sHideZerosInCount As String() = {razd, "HideZerosInCount", localConfig}
        Private Shared sFullScreen As String() = {razd, "FullScreen", localConfig}
        Private Shared sBackColor As String() = {razd, "BackColor", localConfig}
        Private Shared sFontSize As String() = {razd, "FontSize", localConfig}
        Private Shared sSearchResultsLimit As String() = {razd, "searchResultLimit", localConfig}
#End Region

#Region "Свойство 'скрывать суммы в продажах на главном окне'"
        Public Shared Property hideSaleSummOnMain() As Boolean
            Get
                Dim res = params(sHideSaleSummOnMain)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sHideSaleSummOnMain) = value.ToString
            End Set
        End Property
#End Region

#Region "Свойство 'Использовать другую иконку для избранного'"
        Public Shared Property useDifferentIcoForFav() As Boolean
            Get
                Dim res = params(sUseOtherIcoForFav)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property
#End Region

#Region "Свойство 'Кол-во товаров в панели избранных'"
        ''' <summary>
        ''' Количество избранных товаров на главной форме
        ''' </summary>
        Public Shared Property favsOnMainCount() As Integer
            Get
                ' Count stored as text; 0 when missing.
                Dim res = params(sFavsOnMainCount)
                Return If(res = errValue, 0, res)
            End Get
            Set(ByVal value As Integer)
                params(sFavsOnMainCount) = value.ToString
            End Set
        End Property
#End Region

#Region "Свойство 'Показывать подсказку на главном столе'"

        Public Shared Property showHelp As Boolean
            Get
                Dim res = params(sShowHekp)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sShowHekp) = value.ToString
            End Set
        End Property
#End Region

#Region "Сохранять порядок сортировки"
        Public Shared Property saveSortOrder As Boolean
            Get
                Dim res = params(sSaveSortOrder)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sSaveSortOrder) = value.ToString
            End Set
        End Property

#End Region


#Region "Сортировать по убыванию"
        Public Shared Property descOrderSotr As Boolean
            Get
                Dim res = params(sDescSort)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sDescSort) = value.ToString
            End Set
        End Property
#End Region

#Region "Скрывать нули"
        ''' <summary>
        ''' Отвечает за отображение остатков на главном окне
        ''' </summary>
        Public Shared Property hideZerosInCount As Boolean
            Get
                Dim res = params(sHideZerosInCount)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sHideZerosInCount) = value.ToString
            End Set
        End Property
#End Region

#Region "Отображать во весь экран"
        Public Shared Property fullScreen As Boolean
            Get
                Dim res = params(sFullScreen)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sFullScreen) = value.ToString
            End Set
        End Property

#End Region

#Region "Цвет фона"
        ''' <summary>
        ''' Stored as the Int32 from Color.ToArgb written as text and read back through
        ''' Color.FromArgb, so the alpha channel is kept. The default is a fixed ARGB integer.
        ''' </summary>
        Public Shared Property backColor As Color
            Get
                Dim res = params(sBackColor)
                Return If(res = errValue, Color.FromArgb(-4144960), Color.FromArgb(res))
            End Get
            Set(value As Color)
                params(sBackColor) = value.ToArgb.ToString
            End Set
        End Property

#End Region

#Region "Размер шрифта"
        ''' <summary>
        ''' The conversion is wrapped so any unreadable stored text falls back to 9, unlike most
        ''' getters here, which let the conversion error reach the caller.
        ''' </summary>
        Public Shared Property fontSize As Single
            Get
                Dim res = params(sFontSize)
                Dim result As Single
                Try
                    result = If(res = errValue, 9, res)
                Catch ex As Exception
                    result = 9
                End Try
                Return result
            End Get
            Set(value As Single)
                params(sFontSize) = value.ToString
            End Set
        End Property
#End Region

#Region "Лимит результатов поиска"
        ''' <summary>
        ''' -1 when missing; stored text is converted to Integer on return.
        ''' </summary>
        Public Shared Property searchResultLimit As Integer
            Get
                Dim res = params(sSearchResultsLimit)
                Return If(res = errValue, -1, res)
            End Get
            Set(value As Integer)
                params(sSearchResultsLimit) = value.ToString
            End Set
        End Property

#End Region

    End Class
#End Region

#Region "Пользователи"
    ''' <summary>
    ''' User options: the history period comes from the database, the rest from section users of
    ''' Local Config.xml.
    ''' </summary>
    Public Class users
#Region "Константы"
        Private Const razd As String = "users"
#End Region

#Region "Переменные классов"
        ''' <summary>
        ''' A config_numeric parameter name, not a file triple, because this value lives in the
        ''' database.
        ''' </summary>
        Private Shared sActionHistoryPeriod As String = "actionHistoryPeriod"
        Private Shared sDoActionWithActiveUser As String() = {razd, "doActionWithActiveUser", localConfig}
        Private Shared sNeedAuthOnSale As String() = {razd, "needAuthOnSale", localConfig}
        Private Shared sIdlePeriod As String() = {razd, "idlePeriod", localConfig}
#End Region ' Переменные классов

#Region "Срок хранения действий пользователей"

        ''' <summary>
        ''' Returns 30 when no database row exists; the stored Decimal is converted to Integer on
        ''' return.
        ''' </summary>
        Public Shared Property actionHistoryPeriod As Integer
            Get
                Dim res = dbConfigs.dbNumericConfig(sActionHistoryPeriod)
                If res.error Then Return 30
                Return res.value
            End Get
            Set(value As Integer)
                dbConfigs.dbNumericConfig(sActionHistoryPeriod) = New dbConfigs.result With {.value = value}
            End Set
        End Property
#End Region

#Region "Выполнять действие с активного пользователя"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property doActionWithActiveUser As Boolean
            Get
                Dim res = params(sDoActionWithActiveUser)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sDoActionWithActiveUser) = value.ToString
            End Set
        End Property
#End Region

#Region "Просить авторизацию сотрудника при продаже"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property needAtuhOnSale As Boolean
            Get
                Dim res = params(sNeedAuthOnSale)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sNeedAuthOnSale) = value.ToString
            End Set
        End Property
#End Region

#Region "Период бездейтвия пользователя"
        ''' <summary>
        ''' -1 when missing; stored text is converted to Integer on return.
        ''' </summary>
        Public Shared Property idlePeriod As Integer
            Get
                Dim res = params(sIdlePeriod)
                Return If(res = errValue, -1, res)
            End Get
            Set(value As Integer)
                params(sIdlePeriod) = value.ToString
            End Set
        End Property

#End Region

    End Class
#End Region

#Region "Данные подключения к ftp серверу заказов"

    ''' <summary>
    ''' Read-only values in the qualerioFtpOrder section of Local Config.xml; nothing in this class
    ''' writes them. Each reads as an empty string when missing.
    ''' </summary>
    Public Class QualerioFtpOrder
#Region "Константы"
        Private Const razd As String = "qualerioFtpOrder"

#End Region

#Region "Относительный путь на ftp сервере"
        Public Shared ReadOnly Property ftpPath As String
            Get
                ' The triple is built on each read instead of being kept in a field; Local
                ' Config.xml is cached, so repeated reads do not reopen the file.
                Dim res = params({razd, "path", localConfig})
                Return If(res = errValue, String.Empty, res)
            End Get
        End Property
#End Region

#Region "Логин"
        Public Shared ReadOnly Property ftpLogin As String
            Get
                Dim res = params({razd, "login", localConfig})
                Return If(res = errValue, String.Empty, res)
            End Get
        End Property
#End Region

#Region "Пароль"
        Public Shared ReadOnly Property ftpPass As String
            Get
                Dim res = params({razd, "pass", localConfig})
                Return If(res = errValue, String.Empty, res)
            End Get
        End Property
#End Region

    End Class

#End Region

#Region "Удаленное управление"
    ''' <summary>
    ''' Remote control, synchronisation, database upload and report delivery options, all in section
    ''' remoteControl of Local Config.xml.
    ''' </summary>
    Public Class remoteControl
        Private Const razd As String = "remoteControl"
#Region "Переменные классов"
        Private Shared sEnableRemoteControl As String() = {razd, "enableRemoteControl", localConfig}
        Private Shared sMobileSync As String() = {razd, "mobileSync", localConfig}
        Private Shared sMobileSyncPath As String() = {razd, "mobileSyncPath", localConfig}
        Private Shared sTELLAVELOnlineSync As String() = {razd, "tellavelOnlineSync", localConfig}
        Private Shared sTellavelOnlineApi As String() = {razd, "tellavelOnlineApi", localConfig}
        Private Shared sSync1C As String() = {razd, "syncWith1C", localConfig}
        Private Shared sSyncXMLpath As String() = {razd, "syncXMLpath", localConfig}
        Private Shared sXmlSyncByTime As String() = {razd, "xmlSyncByTime", localConfig}
        ''' <summary>
        ''' The stored key name differs from the property name; saved files use this exact spelling,
        ''' so changing it would orphan existing values.
        ''' </summary>
        Private Shared sXmlSyncTime As String() = {razd, "xmdSyncTime", localConfig}
        Private Shared sDataPath As String() = {razd, "dataPath", localConfig}
        Private Shared sUploadDataBase As String() = {razd, "uploadDataBase", localConfig}
        Private Shared sUploadBaseTime As String() = {razd, "uploadBaseTime", localConfig}
        Private Shared sRemoteUpdates As String() = {razd, "remoteUpdates", localConfig}
        Private Shared sReportsToCloud As String() = {razd, "reportsToCloud", localConfig}
        Private Shared sCloudReportsFormat As String() = {razd, "cloudReportFormat", localConfig}
        Private Shared sReportsToEmail As String() = {razd, "reportsToEmail", localConfig}
        Private Shared sEmailAddress As String() = {razd, "emailAddress", localConfig}
        Private Shared sEmailReportsByTime As String() = {razd, "emailReportsByTime", localConfig}
        Private Shared sEmailReportsTime As String() = {razd, "emailReportsTime", localConfig}
        Private Shared sEmailReportsBySale As String() = {razd, "emailReportsBySale", localConfig}
        Private Shared sEmailReportsSaleSumm As String() = {razd, "emailReportsSaleSumm", localConfig}

#End Region ' Переменные классов

#Region "Включить возможность управления удаленно"
        ''' <summary>
        ''' Defaults to True when missing.
        ''' </summary>
        Public Shared Property enableRemoteControl As Boolean
            Get
                Dim res = params(sEnableRemoteControl)
                Return res = errValue OrElse res
            End Get
            Set(value As Boolean)
                params(sEnableRemoteControl) = value.ToString
            End Set
        End Property
#End Region

#Region "Мобильный доступ"
        Public Shared Property mobileSync As Boolean
            Get
                Dim res = params(sMobileSync)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sMobileSync) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' The default is built from dataPath on each read, so with nothing stored for either it
        ''' becomes AppDataPath\sync\mobileSync, and it moves when dataPath changes.
        ''' </summary>
        Public Shared Property mobileSyncPath As String
            Get
                Dim res = params(sMobileSyncPath)
                Return If(res = errValue, dataPath & "\mobileSync", res)
            End Get
            Set(value As String)
                params(sMobileSyncPath) = value
            End Set
        End Property
#End Region

#Region "Tellavel Online удаленное управление"

        Public Shared Property tellavelOnlineSync As Boolean
            Get
                Dim res = params(sTELLAVELOnlineSync)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sTELLAVELOnlineSync) = value.ToString
            End Set
        End Property
        Public Shared Property tellavelOnlineApi As String
            Get
                Dim res = params(sTellavelOnlineApi)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(value As String)
                params(sTellavelOnlineApi) = value
            End Set
        End Property
#End Region

#Region "Синхронизация с 1С"
        Public Shared Property syncWith1C As Boolean
            Get
                Dim res = params(sSync1C)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sSync1C) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Папка, куда сохраняются XML-файлы синхронизации
        ''' </summary>
        Public Shared Property syncXMLpath As String
            Get
                ' Like mobileSyncPath, the default follows dataPath: with nothing stored for
                ' either, the result is AppDataPath\sync\xml.
                Dim res = params(sSyncXMLpath)
                Dim deres As String = dataPath + "\xml"
                Return If(res = errValue, deres, res)
            End Get
            Set(ByVal value As String)
                params(sSyncXMLpath) = value
            End Set
        End Property
        Public Shared Property xmlSyncByTime As Boolean
            Get
                Dim res = params(sXmlSyncByTime)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sXmlSyncByTime) = value.ToString
            End Set
        End Property
        Public Shared Property xmlSyncTime As String
            Get
                Dim res = params(sXmlSyncTime)
                Return If(res = errValue, String.Empty, res)
            End Get
            Set(ByVal value As String)
                params(sXmlSyncTime) = value
            End Set
        End Property
#End Region

#Region "Изменчивые данные"
#Region "Путь хранения"

        ''' <summary>
        ''' Base folder for the synchronisation defaults above; AppDataPath\sync when missing.
        ''' </summary>
        Public Shared Property dataPath As String
            Get
                Dim res = params(sDataPath)
                Return If(res = errValue, Funcs.Paths.AppDataPath + "\sync", res)
            End Get
            Set(value As String)
                params(sDataPath) = value
            End Set
        End Property

#End Region
#Region "Выгрузка базы"
        Public Shared Property uploadDataBase() As Boolean
            Get
                Dim res = params(sUploadDataBase)
                Return res <> errValue AndAlso res
            End Get
            Set(ByVal value As Boolean)
                params(sUploadDataBase) = value.ToString
            End Set
        End Property

        ''' <summary>
        ''' Время обновления файла базы данных (по умолчанию авто)
        ''' </summary>
        Public Shared Property uploadBaseTime() As String
            Get
                ' Returns the text auto when missing; the value is kept as free text and not
                ' parsed here.
                Dim res = params(sUploadBaseTime)
                Return If(res = errValue, "auto", res)
            End Get
            Set(value As String)
                params(sUploadBaseTime) = value.ToString
            End Set
        End Property
#End Region

#End Region

#Region "Удаленное обновление"

        Public Shared Property remoteUpdates As Boolean
            Get
                Dim res = params(sRemoteUpdates)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sRemoteUpdates) = value.ToString
            End Set
        End Property

#End Region

#Region "Отправка отчетов в облако"
        Public Shared Property reportsToCloud As Boolean
            Get
                Dim res = params(sReportsToCloud)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sReportsToCloud) = value.ToString
            End Set
        End Property
        Public Enum cloudReportsFormats
            html
            excel
            text
        End Enum
#End Region

#Region "Отправка отчетов на e-mail"

        Public Shared Property reportsToEmail As Boolean
            Get
                Dim res = params(sReportsToEmail)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sReportsToEmail) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' Empty string when missing; the text is stored and returned unchecked.
        ''' </summary>
        Public Shared Property emailAddress As String
            Get
                Dim res = params(sEmailAddress)
                Return If(res = errValue, "", res)
            End Get
            Set(value As String)
                params(sEmailAddress) = value
            End Set
        End Property
        ''' <summary>
        ''' Отправлять по расписанию времени <see cref="emailReportsTime">данные настройки</see>
        ''' </summary>
        Public Shared Property emailReportsByTime As Boolean
            Get
                Dim res = params(sEmailReportsByTime)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sEmailReportsByTime) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' The default is a comma-separated list of times; this property returns the text as stored
        ''' and does not split or validate it.
        ''' </summary>
        Public Shared Property emailReportsTime As String
            Get
                Dim res = params(sEmailReportsTime)
                Return If(res = errValue, "09:00, 12:00, 15:00, 18:45", res)
            End Get
            Set(value As String)
                params(sEmailReportsTime) = value
            End Set
        End Property

        ''' <summary>
        ''' Отправлять по продажам <see cref="emailReportsSaleSumm">сумма ниже которой отправка не производится</see>
        ''' </summary>
        Public Shared Property emailReportsBySale As Boolean
            Get
                Dim res = params(sEmailReportsBySale)
                Return res <> errValue AndAlso res
            End Get
            Set(value As Boolean)
                params(sEmailReportsBySale) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' 0 when missing; stored text is converted to Decimal with the current culture.
        ''' </summary>
        Public Shared Property emailReportsSaleSumm As Decimal
            Get
                Dim res = params(sEmailReportsSaleSumm)
                Return If(res = errValue, 0, res)
            End Get
            Set(value As Decimal)
                params(sEmailReportsSaleSumm) = value.ToString
            End Set
        End Property
#End Region
    End Class
#End Region
#Region "Импорт Экспорт"
    ''' <summary>
    ''' CSV import and export options in section exportImport, with the nested dbExportToFile
    ''' structure using its own section.
    ''' </summary>
    Public Structure exportImport
#Region "Константы"
        Private Const razd As String = "exportImport"

#End Region
#Region "Переменные классов"
        Private Shared sUseQuotesForCsv As String() = {razd, "UseQuotesForCsv", localConfig}
        Private Shared sSeparatorForCsv As String() = {razd, "SeparatorForCsv", localConfig}

#End Region ' Переменные классов


        ''' <summary>
        ''' Использовать кавычки для значений в CSV
        ''' </summary>
        Public Shared Property userQuotesForCsv As Boolean
            Get
                ' Defaults to True when missing.
                Dim res = params(sUseQuotesForCsv)
                Return res = errValue OrElse res
            End Get
            Set(ByVal value As Boolean)
                params(sUseQuotesForCsv) = value.ToString
            End Set
        End Property
        ''' <summary>
        ''' A semicolon when missing; any stored text, including more than one character, is
        ''' returned as is.
        ''' </summary>
        Public Shared Property separatorForCsv As String
            Get
                Dim res = params(sSeparatorForCsv)
                Return If(res = errValue, ";", res)
            End Get
            Set(ByVal value As String)
                params(sSeparatorForCsv) = value
            End Set
        End Property

        ''' <summary>
        ''' Scheduled database export options in section dbExportToFile of Local Config.xml.
        ''' </summary>
        Structure dbExportToFile
#Region "Константы"
            Private Const razd As String = "dbExportToFile"

#End Region
#Region "Переменные классов"
            Private Shared sFilePath As String() = {razd, "filePath", localConfig}
            Private Shared sFileFormat As String() = {razd, "fileFormat", localConfig}
            Private Shared sExportTime As String() = {razd, "exportTime", localConfig}
            Private Shared sEnabled As String() = {razd, "enabled", localConfig}
            Private Shared sIncludeSchema As String() = {razd, "includeSchema", localConfig}

#End Region ' Переменные классов

            ''' <summary>
            ''' Defaults to a fixed folder name on the desktop, computed on each read.
            ''' </summary>
            Public Shared Property filePath As String
                Get
                    Dim res = params(sFilePath)
                    Return If(res = errValue, My.Computer.FileSystem.SpecialDirectories.Desktop + "\TELLAVEL.Market export", res)
                End Get
                Set(value As String)
                    params(sFilePath) = value
                End Set
            End Property
            ''' <summary>
            ''' xml and json are recognised case-insensitively; missing or other text gives xml. The
            ''' setter writes the enum name.
            ''' </summary>
            Public Shared Property fileFormat As exportData.dataSetExportFormats
                Get
                    Dim res = params(sFileFormat)
                    Select Case res.ToLower
                        Case "xml" : Return exportData.dataSetExportFormats.xml
                        Case "json" : Return exportData.dataSetExportFormats.json
                    End Select
                    Return exportData.dataSetExportFormats.xml
                End Get
                Set(ByVal value As exportData.dataSetExportFormats)
                    params(sFileFormat) = value.ToString
                End Set
            End Property

            ''' <summary>
            ''' Default is a comma-separated list of times returned as unparsed text.
            ''' </summary>
            Public Shared Property exportTime As String
                Get
                    Dim res = params(sExportTime)
                    Return If(res = errValue, "09:00, 12:00, 15:00, 18:00", res)
                End Get
                Set(value As String)
                    params(sExportTime) = value
                End Set
            End Property
            Public Shared Property enabled As Boolean
                Get
                    Dim res = params(sEnabled)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sEnabled) = value.ToString
                End Set
            End Property
            Public Shared Property includeSchema As Boolean
                Get
                    Dim res = params(sIncludeSchema)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sIncludeSchema) = value.ToString
                End Set
            End Property
        End Structure

    End Structure
#End Region
#Region "Костыль для обратной совместимости с другими функциями"
    ''' <summary>
    ''' Private holder of setting triples and triple-building functions reused by search, ext,
    ''' backUp, Regional and goodsProperty. Its members are Public Shared inside a private
    ''' structure, so only code within CyvaZa can reach them.
    ''' </summary>
    Private Structure cFiles
        Structure search
            Private Const razd As String = "Search"
            Public Shared inBarcode As String() = {razd, "inBarcode", localConfig}
            Public Shared inName As String() = {razd, "inName", localConfig}
            Public Shared inExt1 As String() = {razd, "inExt1", localConfig}
            Public Shared inExt2 As String() = {razd, "inExt2", localConfig}
            Public Shared inExt3 As String() = {razd, "inExt3", localConfig}
            Public Shared inExt4 As String() = {razd, "inExt4", localConfig}
            Public Shared inExt5 As String() = {razd, "inExt5", localConfig}
        End Structure
        Structure ext
            Private Const razd As String = "Main"
            Public Shared autoNumerateWaybills As String() = {razd, "autoNumerateWaybills", configIni}
        End Structure
        Structure backUp
            Private Const razd As String = "BackUp"
            Public Shared create As String() = {razd, "create", localConfig}
            Public Shared path As String() = {razd, "path", localConfig}

        End Structure
        Structure regionals
            Private Const razd As String = "Regional"
            Public Shared [currencyNameFirstPart] As String() = {razd, "currencyNameFirstPart", configIni}
            Public Shared [currencyNameSecondPart] As String() = {razd, "currencyNameSecondPart", configIni}
            Public Shared lang As String() = {razd, "language", localConfig}

        End Structure
        Structure goodsProp
            Private Const razd As String = "GoodsProperty"
            Public Shared [priceCisOn] As String() = {razd, "PriceCisOn", configIni}
            ''' <summary>
            ''' Each call returns a new array. Example: pNum 5 gives section GoodsProperty, key
            ''' Price5isOn, file Config.xml.
            ''' </summary>
            Public Shared Function priceIsOn(pNum As Integer) As String()
                Return {razd, "Price" & pNum & "isOn", configIni}
            End Function
            Public Shared Function priceName(pNum As Integer) As String()
                Return {razd, "Price" & pNum & "Name", configIni}
            End Function
            ''' <summary>
            ''' Example: colNum 1 gives key ExtCollumn1isOn in the same section and file as the
            ''' price keys.
            ''' </summary>
            Public Shared Function extColumnIsOn(colNum As Integer) As String()
                Return {razd, "ExtCollumn" & colNum & "isOn", configIni}
            End Function
            Public Shared Function extColumnName(colNum As Integer) As String()
                Return {razd, "ExtCollumn" & colNum & "Name", configIni}
            End Function
        End Structure
   End Structure
#End Region

#Region "Настройки устройств"
    ''' <summary>
    ''' Device settings, stored in Devices.xml except two receipt-printer flags that still read
    ''' Local Config.xml.
    ''' </summary>
    Structure devices
#Region "Настройки ""Второй монитор"""
        ''' <summary>
        ''' Second monitor options in section secondMonitor of Devices.xml.
        ''' </summary>
        Structure secondMonitor
#Region "Константы"
            Private Const razd As String = "secondMonitor"

#End Region

#Region "Переменные классов"
            Private Shared sMonitorNumber As String() = {razd, "monitorNumber", devicesIni}
            Private Shared sFontSize As String() = {razd, "fontSize", devicesIni}
            Private Shared sSlideShowFolder As String() = {razd, "slideShowFolder", devicesIni}
            Private Shared sSlideShowTimeOut As String() = {razd, "slideShowTimeOut", devicesIni}

#End Region ' Переменные классов

#Region "Номер монитора"
            ''' <summary>
            ''' -1 when missing, which is outside the range of monitor indexes starting at 0.
            ''' </summary>
            Public Shared Property monitorNumber() As Integer
                Get
                    Dim res = params(sMonitorNumber)
                    Return If(res = errValue, -1, res)
                End Get
                Set(ByVal value As Integer)
                    params(sMonitorNumber) = value.ToString
                End Set
            End Property
#End Region

#Region "Папка с картинками слайдШОУ"
            Public Shared Property slideShowFolder As String
                Get
                    Dim res = params(sSlideShowFolder)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sSlideShowFolder) = value
                End Set
            End Property
#End Region

#Region "Время между показом картинок при слайдШОУ"

            ''' <summary>
            ''' Integer interval stored as text; 20 when missing.
            ''' </summary>
            Public Shared Property slideShowTimeOut As Integer
                Get
                    Dim res = params(sSlideShowTimeOut)
                    Return If(res = errValue, 20, res)
                End Get
                Set(value As Integer)
                    params(sSlideShowTimeOut) = value.ToString
                End Set
            End Property

#End Region

        End Structure
#End Region

        ''' <summary>
        ''' Settings of section ReceiptPrinter in Devices.xml. printAllways and FullUserNameInDoc
        ''' read section cash-memo of Local Config.xml through OldRazd instead.
        ''' </summary>
        Structure receiptPrinter
            Private Const razd As String = "ReceiptPrinter"
            Private Const OldRazd As String = "cash-memo"

            ''' <summary>
            ''' Display names indexed by defaultTaxSystem; position 0 is the unspecified entry.
            ''' </summary>
            Public Shared taxSystems As String() =
                    {"Не указано", "ОСН", "УСН: доход", "УСН: доход-расход", "ЕНВД", "ЕСН", "ПСН"}

            Private Shared sType As String() = {razd, "Type", devicesIni}
            Private Shared sNoNameGoodToKkm As String() = {razd, "noNameGoodToKkm", devicesIni}
            Private Shared sDefaultTaxSyste As String() = {razd, "defaultTaxSystem", devicesIni}
            Private Shared sFfdVersion As String() = {razd, "ffdVersion", devicesIni}
            Private Shared sOfdAttributes As String() = {razd, "OfdAttributes", devicesIni}
            Private Shared sSendCutPaperCommand As String() = {razd, "sendCutPaperCommand", devicesIni}
            Private Shared sSessionOpenUser As String() = {razd, "sessionOpenByUser", devicesIni}
            Private Shared sLogoHeight As String() = {razd, "logoHeight", devicesIni}
            Private Shared sAtol10ConnectionConfig As String() = {razd, "atol10connection", devicesIni}
            Private Shared sMgtCheckWithDiscount As String() = {razd, "mgtCheckWithDiscount", devicesIni}
            Private Shared sKkmAllowSalesWithoutCheque As String() = {razd, "kkmAllowSalesWhithoutCheque", devicesIni}
            Private Shared sPrintOnSErver As String() = {razd, "printOnServer", devicesIni}
            Private Shared sFreeKkmPort As String() = {razd, "freeKkmPort", devicesIni}
            Private Shared sDigitalCheque As String() = {razd, "digitalCheque", devicesIni}
            Private Shared sNoSendDigitalCheque As String() = {razd, "noSendDigitalCheque", devicesIni}
            Private Shared sDontPrintChequeOnNonCashPayment As String() =
                    {razd, "dontPrintChequeOnNonCashPayment", devicesIni}

            Private Shared sPrintEachOnFiscal As String() = {razd, "printEachXonFiscal", devicesIni}
            Private Shared sUseExtPriceForCashPayment As String() = {razd, "useExtPriceForCashPayment", devicesIni}
            Private Shared sAuthOnZorder As String() = {razd, "autorizationOnZorder", devicesIni}
            Private Shared sIsOnlineKkm As String() = {razd, "isOnlineKkm", devicesIni}
            ''' <summary>
            ''' These two triples use OldRazd and Local Config.xml, so they are cached and written
            ''' in a different file from the rest of this structure.
            ''' </summary>
            Private Shared sPrintAllways As String() = {OldRazd, "printAllways", localConfig}
            Private Shared sFullUserNameInDoc As String() = {OldRazd, "fullUserNameInDoc", localConfig}
            Private Shared sAllowPrintNonFiscalDocument As String() = {razd, "allowPrintNonFiscalDocument", devicesIni}
            Private Shared sPrintNonFiscalDocumentOnDefault As String() =
                    {razd, "printNonFiscalDocumentOnDefault", devicesIni}

            Public Shared Property NoNameGoodToKkm As Boolean
                Get
                    Dim res = params(sNoNameGoodToKkm)
                    Return res <> errValue AndAlso res
                End Get
                Set(ByVal value As Boolean)

                End Set
            End Property
            ''' <summary>
            ''' Connection configuration kept as opaque text; empty when missing.
            ''' </summary>
            Public Shared Property Atol10Connection As String
                Get
                    Dim res = params(sAtol10ConnectionConfig)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(ByVal value As String)
                    params(sAtol10ConnectionConfig) = value
                End Set
            End Property

            Public Shared Property MgtCheckWithDiscount As Boolean
                Get
                    Dim res = params(sMgtCheckWithDiscount)
                    Return res <> errValue AndAlso res
                End Get
                Set(ByVal value As Boolean)

                End Set
            End Property

            ''' <summary>
            ''' Defaults to True when missing.
            ''' </summary>
            Public Shared Property freeKkmPort As Boolean
                Get
                    Dim res = params(sFreeKkmPort)
                    Return res = errValue OrElse res
                End Get
                Set(value As Boolean)
                    params(sFreeKkmPort) = value.ToString
                End Set
            End Property
            Public Shared Property noSendDigitalCheque As Boolean
                Get
                    Dim res = params(sNoSendDigitalCheque)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sNoSendDigitalCheque) = value.ToString
                End Set
            End Property

            Public Shared Property dontPrintChequeOnNonCashPayment As Boolean
                Get
                    Dim res = params(sDontPrintChequeOnNonCashPayment)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sDontPrintChequeOnNonCashPayment) = value.ToString
                End Set
            End Property

            Public Shared Property printEachXonFiscal As Integer
                Get
                    Dim res = params(sPrintEachOnFiscal)
                    Return If(res = errValue, -1, res)
                End Get
                Set(ByVal value As Integer)

                End Set
            End Property
            Public Shared Property useExtPriceForCashPayment As Boolean
                Get
                    Dim res = params(sUseExtPriceForCashPayment)
                    Return res <> errValue AndAlso res
                End Get
                Set(ByVal value As Boolean)

                End Set
            End Property

            ''' <summary>
            ''' Each Case compares with the lowercased enum name, so stored text matches
            ''' case-insensitively and what the setter writes, e.g. escPos, reads back as the same
            ''' member. Missing or unknown text gives none.
            ''' </summary>
            Public Shared Property type As types
                Get
                    Dim r As String = params(sType).ToLower
                    Select Case r
                        Case types.usual.ToString.ToLower
                            Return types.usual
                        Case types.receipt.ToString.ToLower
                            Return types.receipt
                        Case types.escPos.ToString.ToLower
                            Return types.escPos
                        Case types.atolKKM.ToString.ToLower
                            Return types.atolKKM
                        Case types.shtrihMKKM.ToString.ToLower
                            Return types.shtrihMKKM
                        Case types.mgtKKM.ToString.ToLower
                            Return types.mgtKKM
                        Case types.ikcKKM.ToString.ToLower
                            Return types.ikcKKM
                        Case types.impulsKKM.ToString.ToLower
                            Return types.impulsKKM
                        Case types.vikiPrintKkm.ToString.ToLower
                            Return types.vikiPrintKkm
                        Case types.helpMicro.ToString.ToLower
                            Return types.helpMicro
                        Case types.atol10Kkm.ToString.ToLower
                            Return types.atol10Kkm
                        Case Else : Return types.none
                    End Select
                End Get
                Set(ByVal value As types)
                    params(sType) = value.ToString
                End Set
            End Property

            Public Shared ReadOnly Property isKKm As Boolean
                Get
                    ' True for eight of the twelve members: all except none, usual, receipt and
                    ' escPos. Or does not short-circuit, so all eight comparisons run and each one
                    ' reads the setting again through type.
                    Return type = types.atolKKM _
                        Or type = types.shtrihMKKM _
                        Or type = types.mgtKKM _
                        Or type = types.ikcKKM _
                        Or type = types.vikiPrintKkm _
                        Or type = types.impulsKKM _
                        Or type = types.helpMicro _
                        Or type = types.atol10Kkm
                End Get
            End Property


            ''' <summary>
            ''' Система налогообложения по умолчанию (индекс в taxSystems)
            ''' </summary>
            Public Shared Property defaultTaxSystem As Integer
                Get
                    ' -1 when missing, which is not a valid index of taxSystems. Example: a stored
                    ' 2 selects the third name.
                    Dim res = params(sDefaultTaxSyste)
                    Return If(res = errValue, -1, res)
                End Get
                Set(value As Integer)
                    params(sDefaultTaxSyste) = value.ToString
                End Set
            End Property

            ''' <summary>
            ''' Integer stored as text; 2 when missing.
            ''' </summary>
            Public Shared Property FfdVersion As Integer
                Get
                    Dim res = params(sFfdVersion)
                    Return If(res = errValue, 2, res)
                End Get
                Set(value As Integer)
                    params(sFfdVersion) = value.ToString
                End Set
            End Property

            ''' <summary>
            ''' Parses a multi-line text of number=value pairs into a dictionary keyed by Integer.
            ''' Missing key gives Nothing rather than an empty dictionary, so callers must check for
            ''' Nothing.
            ''' </summary>
            Public Shared ReadOnly Property OfdAttributes As Dictionary(Of Integer, String)
                Get
                    Dim res = params(sOfdAttributes)
                    If res = errValue Then Return Nothing

                    Try
                        Dim r As New Dictionary(Of Integer, String)
                        For Each s In res.Split(vbNewLine)
                            ' Only lines with non-blank text and at least one equals sign are
                            ' used; the part before the first = becomes the key and the part
                            ' between the first and second = the value. Example: 5=abc gives key 5
                            ' and value abc.
                            If Trim(s).Length > 0 And s Like "*=*" Then
                                Dim zName As String = s.Split("=")(0)
                                Dim zValue As String = s.Split("=")(1)
                                ' The key text is converted to Integer here; non-numeric text or a
                                ' repeated key throws, and the Catch then logs and returns Nothing
                                ' for the whole list.
                                r.Add(zName, zValue)
                            End If
                        Next
                        Return r
                    Catch ex As Exception
                        PublicSub.Nlogger.Error(ex, "Ошибка получения аттрибутов для ОФД из настроек")
                        Return Nothing
                    End Try
                End Get
            End Property
            ''' <summary>
            ''' Defaults to True when missing.
            ''' </summary>
            Public Shared Property sendCutPaperCommand As Boolean
                Get
                    Dim res = params(sSendCutPaperCommand)
                    Return res = errValue OrElse res
                End Get
                Set(value As Boolean)
                    params(sSendCutPaperCommand) = value.ToString
                End Set
            End Property
            ''' <summary>
            ''' Returns a fixed user name when missing.
            ''' </summary>
            Public Shared Property sessionOpenUser As String
                Get
                    Dim res = params(sSessionOpenUser)
                    Return If(res = errValue, "Кассир", res)
                End Get
                Set(value As String)
                    params(sSessionOpenUser) = value
                End Set
            End Property
            ''' <summary>
            ''' Integer height stored as text; 0 when missing.
            ''' </summary>
            Public Shared Property logoHeight As Integer
                Get
                    Dim res = params(sLogoHeight)
                    Return If(res = errValue, 0, res)
                End Get
                Set(value As Integer)
                    params(sLogoHeight) = value.ToString
                End Set
            End Property
            Public Shared Property kkmAllowSalesWithoutCheque As Boolean
                Get
                    Dim res = params(sKkmAllowSalesWithoutCheque)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sKkmAllowSalesWithoutCheque) = value.ToString
                End Set
            End Property
            'Print on server
            Public Shared Property printOnServer As Boolean
                Get
                    Dim res = params(sPrintOnSErver)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sPrintOnSErver) = value.ToString
                End Set
            End Property

            Public Shared Property digitaCheque As Boolean
                Get
                    Dim res = params(sDigitalCheque)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)

                End Set
            End Property
            Public Shared Property isOnlineKkm As Boolean
                Get
                    Dim res = params(sIsOnlineKkm)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sIsOnlineKkm) = value.ToString
                End Set
            End Property

            Public Shared Property printAllways As Boolean
                Get
                    Dim res = params(sPrintAllways)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sPrintAllways) = value.ToString
                End Set
            End Property
            Public Shared Property FullUserNameInDoc As Boolean
                Get
                    Dim res = params(sFullUserNameInDoc)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sFullUserNameInDoc) = value.ToString
                End Set
            End Property

            Public Shared Property allowPrintNonFiscalDocumnt As Boolean
                Get
                    Dim res = params(sAllowPrintNonFiscalDocument)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sAllowPrintNonFiscalDocument) = value.ToString
                End Set
            End Property
            Public Shared Property printNonFiscalDocumentOnDefault As Boolean
                Get
                    Dim res = params(sPrintNonFiscalDocumentOnDefault)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sPrintNonFiscalDocumentOnDefault) = value.ToString
                End Set
            End Property

            ''' <summary>
            ''' Integer codes per payment kind in section kkmPayMethods. With nothing stored the
            ''' defaults are 0 to 4 in the order cash, card, nonCash, credit, prepayment.
            ''' </summary>
            Structure kkmPayMethod
#Region "Константы"
                Private Const razd As String = "kkmPayMethods"

#End Region

#Region "Переменные классов"
                Private Shared sCash As String() = {razd, "cash", devicesIni}
                Private Shared sCard As String() = {razd, "card", devicesIni}
                Private Shared sNonCash As String() = {razd, "nonCash", devicesIni}
                Private Shared sCredit As String() = {razd, "credit", devicesIni}
                Private Shared sAvans As String() = {razd, "prepayment", devicesIni}

#End Region ' Переменные классов


                ''' <summary>
                ''' Each getter converts the stored text to Integer; non-numeric text throws to the
                ''' caller.
                ''' </summary>
                Public Shared Property cash As Integer
                    Get
                        Dim res = params(sCash)
                        Return If(res = errValue, 0, res)
                    End Get
                    Set(value As Integer)
                        params(sCash) = value.ToString
                    End Set
                End Property
                Public Shared Property card As Integer
                    Get
                        Dim res = params(sCard)
                        Return If(res = errValue, 1, res)
                    End Get
                    Set(value As Integer)
                        params(sCard) = value.ToString
                    End Set
                End Property
                Public Shared Property nonCash As Integer
                    Get
                        Dim res = params(sNonCash)
                        Return If(res = errValue, 2, res)
                    End Get
                    Set(value As Integer)
                        params(sNonCash) = value.ToString
                    End Set
                End Property
                Public Shared Property credit As Integer
                    Get
                        Dim res = params(sCredit)
                        Return If(res = errValue, 3, res)
                    End Get
                    Set(value As Integer)
                        params(sCredit) = value.ToString
                    End Set
                End Property
                Public Shared Property prepayment As Integer
                    Get
                        Dim res = params(sAvans)
                        Return If(res = errValue, 4, res)
                    End Get
                    Set(value As Integer)
                        params(sAvans) = value.ToString
                    End Set
                End Property

            End Structure

            ''' <summary>
            ''' Uses the outer razd, so key lanAddress sits in section ReceiptPrinter of
            ''' Devices.xml.
            ''' </summary>
            Structure lanConnection
#Region "Константы"
#End Region

#Region "Переменные классов"
                Private Shared sAddress As String() = {razd, "lanAddress", devicesIni}

#End Region ' Переменные классов

#Region "Адрес устройства"
                ''' <summary>
                ''' Returns a fixed URL when nothing is stored; stored text is returned as is.
                ''' </summary>
                Public Shared Property address As String
                    Get
                        Dim res = params(sAddress)
                        Return If(res = errValue, "http://192.168.0.100", res)
                    End Get
                    Set(value As String)
                        params(sAddress) = value
                    End Set
                End Property
#End Region
            End Structure

            ''' <summary>
            ''' Serial port settings of the receipt printer, kept as text in section ReceiptPrinter.
            ''' </summary>
            Structure port
#Region "Константы"
#End Region

#Region "Переменные классов"
                ''' <summary>
                ''' Key names are part of the stored files; the data-bits key here is PortDateBits,
                ''' unlike the barcode scanner's PortDataBits.
                ''' </summary>
                Private Shared sPortNum As String() = {razd, "PortNum", devicesIni}
                Private Shared sPortSpeed As String() = {razd, "PortSpeed", devicesIni}
                Private Shared sPortControlChet As String() = {razd, "PortControlChet", devicesIni}
                Private Shared sPortStopBits As String() = {razd, "PortStopBits", devicesIni}
                Private Shared sPortDataBits As String() = {razd, "PortDateBits", devicesIni}
                Private Shared sPortTimeOut As String() = {razd, "PortTimeOut", devicesIni}

#End Region ' Переменные классов

#Region "Номер порта"
                ''' <summary>
                ''' Номер порта
                ''' </summary>
                Public Shared Property Number As String
                    Get
                        ' The port settings below all return text; defaults are COM1, 9600, 0,
                        ' One, 8 and 40 for number, speed, parity, stop bits, data bits and
                        ' timeout.
                        Dim res = params(sPortNum)
                        Return If(res = errValue, "COM1", res)
                    End Get
                    Set(value As String)
                        params(sPortNum) = value
                    End Set
                End Property
#End Region

#Region "Скорость передачи (бод)"
                ''' <summary>
                ''' Настройка скорости передачи данных
                ''' </summary>
                Public Shared Property Speed As String
                    Get
                        Dim res = params(sPortSpeed)
                        Return If(res = errValue, "9600", res)
                    End Get
                    Set(value As String)
                        params(sPortSpeed) = value
                    End Set
                End Property
#End Region

#Region "Контр. четность"
                Public Shared Property ControlChet As String
                    Get
                        Dim res = params(sPortControlChet)
                        Return If(res = errValue, "0", res)
                    End Get
                    Set(value As String)
                        params(sPortControlChet) = value
                    End Set
                End Property
#End Region

#Region "Контр. бит"
                Public Shared Property StopBits As String
                    Get
                        Dim res = params(sPortStopBits)
                        Return If(res = errValue, "One", res)
                    End Get
                    Set(value As String)
                        params(sPortStopBits) = value
                    End Set
                End Property
#End Region

#Region "Кол-во битов данных (7 или 8)"
                Public Shared Property DataBits As String
                    Get
                        Dim res = params(sPortDataBits)
                        Return If(res = errValue, "8", res)
                    End Get
                    Set(value As String)
                        params(sPortDataBits) = value
                    End Set
                End Property
#End Region

#Region "С таким таймаутом ожидаем ответ от устройства при использовании USB-COM-порта."
                Public Shared Property TimeOut As String
                    Get
                        Dim res = params(sPortTimeOut)
                        Return If(res = errValue, "40", res)
                    End Get
                    Set(value As String)
                        params(sPortTimeOut) = value
                    End Set
                End Property
#End Region

            End Structure
            ''' <summary>
            ''' Persisted by name through type; renaming a member makes saved settings read as none,
            ''' and isKKm lists members by name.
            ''' </summary>
            Enum types
                none
                usual
                receipt
                escPos
                atolKKM
                shtrihMKKM
                mgtKKM
                ikcKKM
                vikiPrintKkm
                impulsKKM
                helpMicro
                atol10Kkm
            End Enum
        End Structure

        ''' <summary>
        ''' Options for an additional printer in section secondPrinter of Devices.xml.
        ''' </summary>
        Structure secondPrinter
            ''' <summary>
            ''' A shared field rather than a constant; the triples below copy its value when the
            ''' structure initialises, so changing razd later does not move these keys.
            ''' </summary>
            Public Shared razd As String = "secondPrinter"
            Private Shared sSecondEnabled As String() = {razd, "state", devicesIni}
            Private Shared sPrName As String() = {razd, "prinerName", devicesIni}
            Private Shared sTeml As String() = {razd, "template", devicesIni}
            Private Shared sGroups As String() = {razd, "groups", devicesIni}

            Public Shared Property isOn As Boolean
                Get
                    Dim res = params(sSecondEnabled)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sSecondEnabled) = value.ToString
                End Set
            End Property
            Public Shared Property printerName As String
                Get
                    Dim res = params(sPrName)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sPrName) = value
                End Set
            End Property
            Public Shared Property template As String
                Get
                    Dim res = params(sTeml)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sTeml) = value
                End Set
            End Property
            ''' <summary>
            ''' группы товаров, которые подлежат печатать на второй принтер
            ''' </summary>
            Public Shared Property groups As List(Of Integer)
                Get
                    ' Returns the stored group ids as a list parsed from comma-separated text.
                    Dim res = params(sGroups)
                    ' Missing or empty text gives an empty list; otherwise the text is split on
                    ' commas and each piece converted to Integer, e.g. 3,7 gives 3 and 7. A piece
                    ' that is not a number throws to the caller.
                    If res = errValue Or res.Length = 0 Then Return New List(Of Integer)
                    Dim resList() As String = res.Split(",")
                    Dim r As New List(Of Integer)
                    For i = 0 To resList.Length - 1
                        r.Add(resList(i))
                    Next
                    Return r
                End Get
                Set(ByVal value As List(Of Integer))
                    Dim str As String = String.Empty

                    ' Joins the ids with commas and removes the trailing comma, e.g. 3 and 7
                    ' become 3,7. An empty list is stored as an empty string, which the getter
                    ' reads back as an empty list.
                    If value.Count > 0 Then
                        For Each el In value
                            str += el & ","
                        Next
                        str = str.Remove(str.Length - 1, 1)
                    End If

                    params(sGroups) = str
                End Set
            End Property
        End Structure

        ''' <summary>
        ''' Barcode scanner options in section BarcodeScaner of Devices.xml; razd is a shared field
        ''' copied into the triples at initialisation.
        ''' </summary>
        Structure barcodeScaner
            Public Shared razd As String = "BarcodeScaner"
            Private Shared sDtrEnable As String() = {razd, "dtrEnable", devicesIni}
            Private Shared sType As String() = {razd, "Type", devicesIni}
            Private Shared sPortNum As String() = {razd, "PortNum", devicesIni}
            Private Shared sPrefix As String() = {razd, "Prefix", devicesIni}
            Private Shared sSuffix As String() = {razd, "Suffix", devicesIni}
            Private Shared sCertificatesPrefix As String() = {razd, "certificatesPrefix", devicesIni}
            Private Shared sDiscountCardPrefix As String() = {razd, "discountCardPrefix", devicesIni}
            Private Shared sWeightBarcodePrefix As String() = {razd, "weightBarcodePrefix", devicesIni}
            Private Shared sRandomGenPref As String() = {razd, "randomGeneratorPrefix", devicesIni}

            Public Shared Property dtrEnable As Boolean
                Get
                    Dim res = params(sDtrEnable)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sDtrEnable) = value.ToString
                End Set
            End Property

            ''' <summary>
            ''' keyboard and com are matched after lowercasing; missing or other text gives none.
            ''' </summary>
            Public Shared Property type As types
                Get
                    Dim res = params(sType).ToLower
                    Select Case res
                        Case "keyboard" : Return types.keyboard
                        Case "com" : Return types.com
                        Case Else
                            Return types.none
                    End Select
                End Get
                Set(value As types)
                    params(sType) = value.ToString
                End Set
            End Property

            Public Shared Property prefix As String
                Get
                    Dim res = params(sPrefix)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sPrefix) = value
                End Set
            End Property
            Public Shared Property suffix As String
                Get
                    Dim res = params(sSuffix)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sSuffix) = value
                End Set
            End Property
            ''' <summary>
            ''' The four prefix getters return fixed two-digit defaults when missing: 23, 21, 22 and
            ''' 20 for certificates, discount cards, weight barcodes and the random generator.
            ''' </summary>
            Public Shared Property certificatesPrefix As String
                Get
                    Dim res = params(sCertificatesPrefix)
                    Return If(res = errValue, "23", res)
                End Get
                Set(value As String)
                    params(sCertificatesPrefix) = value
                End Set
            End Property
            Public Shared Property discountCardBarcode As String
                Get
                    Dim res = params(sDiscountCardPrefix)
                    Return If(res = errValue, "21", res)
                End Get
                Set(value As String)
                    params(sDiscountCardPrefix) = value
                End Set
            End Property
            Public Shared Property weightBarcodePrefix As String
                Get
                    Dim res = params(sWeightBarcodePrefix)
                    Return If(res = errValue, "22", res)
                End Get
                Set(value As String)
                    params(sWeightBarcodePrefix) = value
                End Set
            End Property
            Public Shared Property randomGeneratorPrefix As String
                Get
                    Dim res = params(sRandomGenPref)
                    Return If(res = errValue, "20", res)
                End Get
                Set(value As String)
                    params(sRandomGenPref) = value
                End Set
            End Property


            ''' <summary>
            ''' Port number comes from the outer sPortNum, key PortNum of section BarcodeScaner; the
            ''' other keys are declared here.
            ''' </summary>
            Structure port
#Region "Переменные классов"
                Private Shared sPortSpeed As String() = {razd, "PortSpeed", devicesIni}
                Private Shared sPortControlChet As String() = {razd, "PortControlChet", devicesIni}
                Private Shared sPortStopBits As String() = {razd, "PortStopBits", devicesIni}
                Private Shared sPortDataBits As String() = {razd, "PortDataBits", devicesIni}
                Private Shared sPortTimeOut As String() = {razd, "PortTimeOut", devicesIni}

#End Region ' Переменные классов
#Region "Номер порта"
                Public Shared Property Number As String
                    Get
                        ' Reads the outer structure's private field, which nested types may
                        ' access; default COM1.
                        Dim res = params(sPortNum)
                        Return If(res = errValue, "COM1", res)
                    End Get
                    Set(value As String)
                        params(sPortNum) = value
                    End Set
                End Property
#End Region
#Region "Скорость передачи (бод)"
                Public Shared Property Speed As String
                    Get
                        Dim res = params(sPortSpeed)
                        Return If(res = errValue, "9600", res)
                    End Get
                    Set(value As String)
                        params(sPortSpeed) = value
                    End Set
                End Property
#End Region
#Region "Контр. четность"
                Public Shared Property ControlChet As String
                    Get
                        Dim res = params(sPortControlChet)
                        Return If(res = errValue, "0", res)
                    End Get
                    Set(value As String)
                        params(sPortControlChet) = value
                    End Set
                End Property
#End Region
#Region "Контр. бит"
                Public Shared Property StopBits As String
                    Get
                        Dim res = params(sPortStopBits)
                        Return If(res = errValue, "One", res)
                    End Get
                    Set(value As String)
                        params(sPortStopBits) = value
                    End Set
                End Property
#End Region
#Region "Кол-во битов данных (7 или 8)"
                Public Shared Property DataBits As String
                    Get
                        Dim res = params(sPortDataBits)
                        Return If(res = errValue, "8", res)
                    End Get
                    Set(value As String)
                        params(sPortDataBits) = value
                    End Set
                End Property
#End Region
#Region "С таким таймаутом ожидаем ответ от устройства при использовании USB-COM-порта."
                Public Shared Property TimeOut As String
                    Get
                        Dim res = params(sPortTimeOut)
                        Return If(res = errValue, "40", res)
                    End Get
                    Set(value As String)
                        params(sPortTimeOut) = value
                    End Set
                End Property
#End Region
            End Structure
            Enum types
                none
                keyboard
                com
            End Enum
        End Structure

        ''' <summary>
        ''' Customer display options in section display of Devices.xml.
        ''' </summary>
        Structure display
            Private Shared razd As String = "display"
            Private Shared sType As String() = {razd, "type", devicesIni}

            Public Shared Property type As types
                Get
                    ' escpos, shtrihm and atol are matched after lowercasing, which covers the
                    ' enum names the setter writes; anything else gives none.
                    Dim res = params(sType).ToLower
                    Select Case res
                        Case "escpos" : Return types.escPos
                        Case "shtrihm" : Return types.shtrihM
                        Case "atol" : Return types.atol
                        Case Else
                            Return types.none
                    End Select
                End Get
                Set(value As types)
                    params(sType) = value.ToString
                End Set
            End Property

            Structure port
                Private Shared sNumber As String() = {razd, "portNumber", devicesIni}
                Private Shared sSpeed As String() = {razd, "portSpeed", devicesIni}

                ''' <summary>
                ''' Port number as text; 1 when missing. Number and speed here are separate keys
                ''' from the receipt printer's port.
                ''' </summary>
                Public Shared Property number As String
                    Get
                        Dim res = params(sNumber)
                        Return If(res = errValue, "1", res)
                    End Get
                    Set(value As String)
                        params(sNumber) = value.ToString
                    End Set
                End Property
                Public Shared Property speed As String
                    Get
                        Dim res = params(sSpeed)
                        Return If(res = errValue, "9600", res)
                    End Get
                    Set(value As String)
                        params(sSpeed) = value.ToString
                    End Set
                End Property

            End Structure
            Enum types
                none
                escPos
                shtrihM
                atol
            End Enum
        End Structure

        ''' <summary>
        ''' Label scale options; only one scale type is recognised and everything else reads as
        ''' none.
        ''' </summary>
        Structure labelScales
            Private Shared razd As String = "labelScales"
            Private Shared sType As String() = {razd, "type", devicesIni}

            Public Shared Property type As types
                Get
                    ' Lowercasing lets the stored enum name shtrihM match the lowercase case
                    ' label.
                    Dim res = params(sType).ToLower
                    Select Case res
                        Case "shtrihm" : Return types.shtrihM
                    End Select
                    Return types.none
                End Get
                Set(value As types)
                    params(sType) = value.ToString
                End Set
            End Property
            Enum types
                none
                shtrihM
            End Enum

        End Structure


        ''' <summary>
        ''' Scale options in section scale of Devices.xml.
        ''' </summary>
        Structure scales
            Private Shared razd As String = "scale"
            Private Shared sType As String() = {razd, "type", devicesIni}
            Private Shared sNonCheckStability As String() = {razd, "nonCheckStability", devicesIni}
            Private Shared sUseTare As String() = {razd, "useTare", devicesIni}
            Private Shared sCasComPortDirectly As String() = {razd, "CasScaleConnectWithoutDriver", devicesIni}

            ''' <summary>
            ''' Every enum name except none is listed in lowercase, e.g. massaK is stored as massaK
            ''' and matched as massak; missing or unknown text gives none.
            ''' </summary>
            Public Shared Property type As types
                Get
                    Dim res = params(sType).ToLower
                    Select Case res
                        Case "cas" : Return types.cas
                        Case "mercury31x" : Return types.mercury31x
                        Case "atol" : Return types.atol
                        Case "ics" : Return types.ics
                        Case "bta" : Return types.bta
                        Case "massak" : Return types.massaK
                        Case "wintec" : Return types.wintec
                        Case "datalogicmagellan" : Return types.datalogicMagellan
                    End Select
                    Return types.none
                End Get
                Set(value As types)
                    params(sType) = value.ToString
                End Set
            End Property

            Public Shared Property nonCheckStability As Boolean
                Get
                    Dim res = params(sNonCheckStability)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sNonCheckStability) = value.ToString
                End Set
            End Property
            Public Shared Property useTare As Boolean
                Get
                    Dim res = params(sUseTare)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)

                End Set
            End Property
            ''' <summary>
            ''' Stored under key CasScaleConnectWithoutDriver; missing reads as False.
            ''' </summary>
            Public Shared Property casScaleConnectWithoutDriver As Boolean
                Get
                    Dim res = params(sCasComPortDirectly)
                    Return res <> errValue AndAlso res
                End Get
                Set(value As Boolean)
                    params(sCasComPortDirectly) = value.ToString
                End Set
            End Property
            Structure port
                Private Shared sNumber As String() = {razd, "portNumber", devicesIni}
                Private Shared sSpeed As String() = {razd, "portSpeed", devicesIni}

                Public Shared Property number As String
                    Get
                        Dim res = params(sNumber)
                        Return If(res = errValue, "1", res)
                    End Get
                    Set(value As String)
                        params(sNumber) = value.ToString
                    End Set
                End Property
                Public Shared Property speed As String
                    Get
                        Dim res = params(sSpeed)
                        Return If(res = errValue, "9600", res)
                    End Get
                    Set(value As String)
                        params(sSpeed) = value.ToString
                    End Set
                End Property
            End Structure

            Enum types
                none
                cas
                mercury31x
                atol
                ics
                bta
                massaK
                wintec
                datalogicMagellan
            End Enum
        End Structure

        ''' <summary>
        ''' Magnetic card reader options in section magnitCardReader of Devices.xml.
        ''' </summary>
        Structure magnitCardReader
            Private Shared razd As String = "magnitCardReader"
            Private Shared sType As String() = {razd, "type", devicesIni}
            Private Shared sPrefix As String() = {razd, "prefix", devicesIni}
            Private Shared sSuffix As String() = {razd, "suffix", devicesIni}

            Public Shared Property type As types
                Get
                    Dim res = params(sType).ToLower
                    Select Case res
                        Case "keyboard" : Return types.keyboard
                    End Select
                    Return types.none
                End Get
                Set(value As types)
                    params(sType) = value.ToString
                End Set
            End Property

            ''' <summary>
            ''' Prefix and suffix default to a semicolon and a question mark when missing.
            ''' </summary>
            Public Shared Property prefix As String
                Get
                    Dim res = params(sPrefix)
                    Return If(res = errValue, ";", res)
                End Get
                Set(value As String)
                    params(sPrefix) = value
                End Set
            End Property
            Public Shared Property suffix As String
                Get
                    Dim res = params(sSuffix)
                    Return If(res = errValue, "?", res)
                End Get
                Set(value As String)
                    params(sSuffix) = value
                End Set
            End Property
            Enum types
                none
                keyboard
            End Enum
        End Structure

        ''' <summary>
        ''' Options for an ordinary printer in section UsualPrinter of Devices.xml; the template key
        ''' is cachMemoTemplate.
        ''' </summary>
        Structure usualPrinter
            Private Const razd As String = "UsualPrinter"
            Private Shared sActionBeforePrint As String() = {razd, "actionBeforePrint", devicesIni}
            Private Shared sPrinterName As String() = {razd, "printerName", devicesIni}
            Private Shared sCashMemoTemplate As String() = {razd, "cachMemoTemplate", devicesIni}

            ''' <summary>
            ''' Integer action code stored as text; 1 when missing.
            ''' </summary>
            Public Shared Property actionBeforePrint As Integer
                Get
                    Dim res = params(sActionBeforePrint)
                    Return If(res = errValue, 1, res)
                End Get
                Set(value As Integer)
                    params(sActionBeforePrint) = value.ToString
                End Set
            End Property
            Public Shared Property printerName As String
                Get
                    Dim res = params(sPrinterName)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sPrinterName) = value
                End Set
            End Property
            Public Shared Property cashMemoTemplate As String
                Get
                    Dim res = params(sCashMemoTemplate)
                    Return If(res = errValue, String.Empty, res)
                End Get
                Set(value As String)
                    params(sCashMemoTemplate) = value
                End Set
            End Property

        End Structure

    End Structure

#End Region

    ''' <summary>
    ''' Persisted by name through netWork.state, which compares case-sensitively against server and
    ''' client.
    ''' </summary>
    Public Enum netWorkState
        off
        server
        client
    End Enum

    ''' <summary>
    ''' The digits main.workMode accepts (1 to 3) equal the ordinals of home, shop and cafe, but
    ''' that mapping is written out in the getter rather than derived from this enum.
    ''' </summary>
    Public Enum workModes
        none
        home
        shop
        cafe
    End Enum


End Class
End Namespace
