' Talks to the local EGAIS transport module (UTM) over HTTP and builds the program's view of
' incoming waybills. It reads the document list at /opt/out, fetches each waybill and each form B
' or form 2 registration certificate, pairs them by date, number, identity and shipper, and
' derives a status from the local egaisTTN table and from the tickets UTM has published. It also
' uploads acceptance or rejection acts, resend requests and stock queries as multipart XML files
' to /opt/in. getCmd (GET) and sendFileCmd (multipart POST) are the two transport calls that the
' network-facing methods go through, and both report success only through answerFromUtm.result.
' Failures are shown to the user and turned into False, Nothing or an empty list rather than
' rethrown. A separate routine builds the alcohol sales journal from the local database and shows
' it through FastReport.
Imports System.Management
Imports System.Threading
Imports System.Xml
Imports FastReport.Export.OoXML
Imports System.Text

Namespace RenviZo

''' <summary>
''' Holds only shared helpers and nested types, with no instance state of its own; the UTM base
''' address and the organisation's FSRAR_ID are read from CyvaZa.main.egais whenever they are
''' needed.
''' </summary>
Public Class egais

    ''' <summary>
    ''' Common return value of every UTM call. Callers must check result before reading answer: the
    ''' failure paths build it with only result = False, so answer keeps its String.Empty default.
    ''' On success, answer holds the raw response body, usually XML.
    ''' </summary>
    Public Class answerFromUtm
        Public result As Boolean = False
        Public answer As String = String.Empty
    End Class

    ''' <summary>
    ''' Result holder for loadInfo: goods gets one row per waybill position, and info gets a
    ''' printable summary with the waybill number, certificate regId and shipper fields. Both are
    ''' assigned together only after the whole load succeeds, so a failed load leaves the previous
    ''' values untouched.
    ''' </summary>
    Public Class waybillInfo
        Public goods As DataTable
        Public info As String

        ''' <summary>
        ''' Reads two UTM documents given as full URLs: the waybill at wbPath and its registration
        ''' certificate at fbRegPath. It parses both with XmlDocument by tag name and fills each
        ''' goods row's formBregId from the certificate position that has the same identity. It
        ''' returns False when either fetch fails or any step throws; the Catch reports the
        ''' exception.
        ''' </summary>
        Public Function loadInfo(wbPath As String, fbRegPath As String, fbRegId As String) As Boolean
            Try
                Nlogger.Debug("проверяем наличие накладных в ЕГАИС")
                Dim xmlEtrns As New Xml.XmlDocument()

                Nlogger.Debug("Получаю содержимое накладной по пути: " & wbPath)
                ' Passing True as fullPath makes getCmd use wbPath as-is, without the utmUrl
                ' prefix, because the addresses taken from the /opt/out list are already complete
                ' URLs.
                Dim answer As egais.answerFromUtm = egais.getCmd(wbPath, True)
                If Not answer.result Then
                    MessageBox.Show("Не удалось получить данные от УТМ, возможно, УТМ не запущен")
                    Nlogger.Error("Не удалось получить данные от УТМ")
                    Return False
                End If
                xmlEtrns.InnerXml = answer.answer
                ' GetElementsByTagName matches the qualified name literally, so the prefix has to
                ' be tried per schema version: "wb:" first, then "wb2:". Any other prefix gives an
                ' empty list. Item(0) then returns Nothing, and reading InnerText throws, which
                ' ends in the Catch with False.
                Dim wbNumbers = xmlEtrns.GetElementsByTagName("wb:NUMBER")
                If wbNumbers.Count = 0 Then
                    wbNumbers = xmlEtrns.GetElementsByTagName("wb2:NUMBER")
                End If

                ' In Visual Basic the backslash is not an escape character, so "\regId: " puts a
                ' literal backslash between the waybill number and the regId on the first summary
                ' line.
                Dim info As String = "Накладная № " & wbNumbers.Item(0).InnerText & "\regId: " & fbRegId & vbNewLine & "====================" & vbNewLine & vbNewLine &
                    "---Поставщик---" & vbNewLine

                Dim shipper = xmlEtrns.GetElementsByTagName("wb:Shipper")
                If shipper.Count = 0 Then
                    shipper = xmlEtrns.GetElementsByTagName("wb2:Shipper")
                End If
                Nlogger.Debug("Получаю информацию о поставщике")
                ' Only the direct children of the first Shipper element are printed. A child whose
                ' name is not INN, KPP or FullName after the prefix is removed is printed under
                ' its original qualified name, and its InnerText includes the text of all its
                ' descendants run together.
                For Each shipperNode As XmlNode In shipper(0).ChildNodes
                    Dim t As String = String.Empty
                    ' The oref: and oref2: prefixes are stripped so that one set of Case labels
                    ' covers both schema versions. "oref:" is replaced first, and "oref2:" does
                    ' not contain "oref:" as a substring, so the two Replace calls cannot
                    ' interfere with each other.
                    Dim name = Replace(shipperNode.Name, "oref:", "")
                    name = Replace(name, "oref2:", "")
                    Select Case name
                        Case "INN"
                            t = "ИНН"
                        Case "KPP"
                            t = "КПП"
                        Case "FullName"
                            t = "Организация"
                        Case Else
                            t = shipperNode.Name
                    End Select
                    info += t & ": " & shipperNode.InnerText & vbNewLine
                Next
                Nlogger.Debug("Получаю содержимое накладной в xml.node")
                Dim wbContent = xmlEtrns.GetElementsByTagName("wb:Content")
                If wbContent.Count = 0 Then
                    wbContent = xmlEtrns.GetElementsByTagName("wb2:Content")
                End If

                Dim goods As New DataTable
                ' Columns.Add with only a name creates String columns. The numeric values assigned
                ' below are therefore stored in their string form, and the zeros in the seed row
                ' become "0".
                For Each col As String In {"id", "Name", "Count", "Price", "Size", "Code", "formBregId", "AlcCode"}
                    goods.Columns.Add(col)
                Next
                Nlogger.Debug("Разбираю содержимое по позициям")
                For Each good As XmlNode In wbContent(0).ChildNodes

                    ' Each position starts with default values, and Rows.Add returns the row it
                    ' added. An element missing from the position XML leaves its default in place,
                    ' for example Count stays "0" when there is no quantity element.
                    Dim goodRow As DataRow = goods.Rows.Add(0, "", 0, 0, 0, 0, "", "")
                    For Each prod As XmlNode In good.ChildNodes
                        ' Element names are lowercased before matching, so the Case labels are
                        ' written in lowercase and match any capitalisation of the prefixed names,
                        ' for both wb: and wb2: layouts.
                        Select Case prod.Name.ToLower
                            Case "wb:identity", "wb2:identity"
                                goodRow("id") = prod.InnerText
                            Case "wb:product", "wb2:product"
                                For Each prodInfo As XmlNode In prod.ChildNodes
                                    Select Case prodInfo.Name.ToLower
                                        Case "pref:fullname", "pref2:fullname"
                                            ' DataRow column lookup by name ignores case when the
                                            ' name is not ambiguous, so "name", "size", "code" and
                                            ' "alcCode" resolve to the columns added as Name,
                                            ' Size, Code and AlcCode.
                                            goodRow("name") = prodInfo.InnerText
                                        Case "pref:capacity", "pref2:capacity"
                                            ' Val reads the leading numeric part of the text,
                                            ' always with "." as the decimal separator and
                                            ' independent of the current culture, and returns 0
                                            ' for text that does not start with a number. For
                                            ' example, Val("0.7500") gives 0.75 and CDec keeps
                                            ' 0.75, while Val("") gives 0.
                                            goodRow("size") = CDec(Val(prodInfo.InnerText))
                                        Case "pref:productvcode", "pref2:productvcode"
                                            ' CInt rounds the Val result to the nearest integer
                                            ' using banker's rounding, so a code like "200"
                                            ' becomes 200 and a fractional code text would lose
                                            ' its fraction.
                                            goodRow("code") = CInt(Val(prodInfo.InnerText))
                                        Case "pref:alccode", "pref2:alccode"
                                            goodRow("alcCode") = prodInfo.InnerText
                                    End Select
                                Next
                            Case "wb:quantity", "wb2:quantity"
                                goodRow("count") = CDec(Val(prod.InnerText))
                            Case "wb:price", "wb2:price"
                                goodRow("price") = CDec(Val(prod.InnerText))
                        End Select
                    Next
                Next

                Dim xmlFb As New Xml.XmlDocument
                answer = egais.getCmd(fbRegPath, True)
                If Not answer.result Then
                    MessageBox.Show("Не удалось получить данные от УТМ, возможно, УТМ не запущен")
                    Nlogger.Error("Не удалось получить данные от УТМ")
                    Return False
                End If
                xmlFb.InnerXml = answer.answer

                ' Certificate content is looked up only under the "wbr:" prefix. A reply that uses
                ' another prefix gives an empty list, and fbContent(0) then leads to an exception
                ' that the Catch turns into False.
                Dim fbContent = xmlFb.GetElementsByTagName("wbr:Content")
                Dim fbContentInfo As New DataTable
                fbContentInfo.Columns.Add("id")
                fbContentInfo.Columns.Add("fb")
                ' Builds a small id→fb lookup table from the certificate. Both the form B field
                ' (InformBRegId) and the form 2 field (InformF2RegId) fill the same fb column, so
                ' this lookup works for either certificate kind.
                For Each fbPos As XmlNode In fbContent(0).ChildNodes
                    Dim fbPosRow = fbContentInfo.Rows.Add("", "")
                    For Each fbPosInfo As XmlNode In fbPos.ChildNodes
                        Select Case fbPosInfo.Name.ToLower
                            Case "wbr:identity"
                                fbPosRow("id") = fbPosInfo.InnerText
                            Case "wbr:informbregid", "wbr:informf2regid"
                                fbPosRow("fb") = fbPosInfo.InnerText
                        End Select
                    Next
                Next
                ' The certificate regId is joined to each goods row by position identity through a
                ' DataTable.Select filter. For identity 3, the filter is id='3'. If no certificate
                ' position has that identity, Select returns an empty array, indexing it throws,
                ' and the whole load returns False.
                For Each fbRow As DataRow In goods.Rows
                    Dim sId = fbRow("id").ToString
                    ' The same Select filter runs twice, once only to log how many certificate
                    ' positions match; when more than one matches, the first one is used.
                    Nlogger.Debug("id:" & sId & ", count: " & fbContentInfo.Select("id='" & sId & "'").Count)
                    Dim getfb As String = fbContentInfo.Select("id='" & sId & "'")(0)("fb").ToString
                    fbRow("formBregId") = getfb
                Next

                Me.goods = goods
                Me.info = info
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки информации по накладной", ex, True)
                Return False
            End Try
        End Function


    End Class

    ''' <summary>
    ''' Builds an act for a waybill in the schema matching waybill.version (1 to 4) and serialises
    ''' it to a fixed file in the to_send folder. In normal mode it uploads the file to the matching
    ''' /opt/in endpoint and returns the replyId taken from UTM's answer; that replyId is also
    ''' written to waybill.replyId. For any other version, nothing is written, savePath stays empty,
    ''' no upload is attempted, and the method reports failure; in test mode it reports success
    ''' regardless.
    ''' </summary>
    Public Shared Function sendWaybillAct(ByVal waybill As entity.egais.waybill, Optional isAccept As Boolean = True) As egais.answerFromUtm
        Try

            Dim actionIsChanged As Boolean = False
            Dim executionComment As String = String.Empty

            Dim savePath As String = String.Empty

            ' A position counts as changed when its received quantity differs from its invoiced
            ' quantity. For example, quantity 10 and realQuantity 8 sets actionIsChanged. The
            ' check runs only when accepting, so a rejection never sends position lines.
            If isAccept Then
                For Each gin In waybill.goods
                    If gin.quantity <> gin.realQuantity Then
                        actionIsChanged = True
                    End If
                Next

                If actionIsChanged Then
                    ' InputBox returns an empty string when the user cancels. The act is still
                    ' built and sent, with an empty Note.
                    executionComment = InputBox("Вы изменили количество для некоторых позиций. Введите причину отправки акта расхождений.", "Причина расхождений", "Недостача товара")
                Else
                    executionComment = "Принимаем продукцию"
                End If
            Else
                executionComment = InputBox("Вы отказались от накладной. Введите причину отказа от накладной.", "Причина отказа", "Накладная отклонена")
            End If

            Select Case waybill.version
                Case 1
                    Dim eg1 As egaisSchema.Documents = New egaisSchema.Documents With {
                    .Owner = New egaisSchema.SenderInfo With {
                    .FSRAR_ID = CyvaZa.main.egais.fsrar_id
                },
                    .Document = New egaisSchema.DocBody With {
                     .ItemElementName = egaisSchema.ItemChoiceType.WayBillAct
                 }
            }
                    ' The version 1 acceptance type has only Accepted and Rejected values. A
                    ' partial acceptance under version 1 is therefore sent as Accepted, with the
                    ' differences carried only by the content positions.
                    Dim eg1act As egaisSchema.WayBillActType = New egaisSchema.WayBillActType With {
            .Header = New egaisSchema.WayBillActTypeHeader With {
                .ActDate = Now,
                .WBRegId = waybill.form2.regId,
                .ACTNUMBER = Now.ToString("yyyyMMddHHmmss"),
                .IsAccept = If(isAccept, egaisSchema.AcceptType.Accepted, egaisSchema.AcceptType.Rejected),
                .Note = executionComment
            }
        }
                    ' Positions are filled only for a changed acceptance; otherwise Content is an
                    ' empty array. Each good is matched to its certificate position by identity.
                    ' First throws when no position matches, and the exception is reported by the
                    ' outer Catch, which returns result False.
                    Dim content As New List(Of egaisSchema.PositionType1)
                    If actionIsChanged Then
                        For Each good As entity.egais.waybill.waybillGood In waybill.goods
                            ' Version 1 positions carry the form B registration field
                            ' (InformBRegId), whereas the later versions use InformF2RegId; the
                            ' value comes from the same form2regInfo either way.
                            content.Add(New egaisSchema.PositionType1 With {
                                .Identity = good.identity,
                                .RealQuantity = good.realQuantity,
                                .InformBRegId = waybill.form2.positions.Where(Function(p) p.identity = good.identity).First.form2regInfo
                                })
                        Next
                    End If
                    eg1act.Content = content.ToArray

                    eg1.Document.Item = eg1act
                    ' The file name is fixed per version, so each call overwrites the previous act
                    ' of that version. sendFileCmd later rewrites the same file in place before
                    ' uploading it.
                    savePath = Paths.AppDataPath & "\egais\to_send\TTNAct.xml"
                    xmlHelper.serialize(eg1, savePath)

                Case 2

                    Dim eg2 As egaisSchema.Documents = New egaisSchema.Documents With {
                        .Owner = New egaisSchema.SenderInfo With {
                        .FSRAR_ID = CyvaZa.main.egais.fsrar_id
                    },
                        .Document = New egaisSchema.DocBody With {
                         .ItemElementName = egaisSchema.ItemChoiceType.WayBillAct_v2
                     }
                }
                    ' The nested If gives three outcomes: not accepting gives Rejected; accepting
                    ' with changed quantities gives Differences; accepting with no changes gives
                    ' Accepted.
                    Dim eg2act As egaisSchema.WayBillActType_v2 = New egaisSchema.WayBillActType_v2 With {
            .Header = New egaisSchema.WayBillActType_v2Header With {
                .ActDate = Now,
                .WBRegId = waybill.form2.regId,
                .ACTNUMBER = Now.ToString("yyyyMMddHHmmss"),
                .IsAccept = If(isAccept, If(actionIsChanged, egaisSchema.AcceptType1.Differences, egaisSchema.AcceptType1.Accepted), egaisSchema.AcceptType1.Rejected),
                .Note = executionComment
            }
        }
                    Dim content As New List(Of egaisSchema.PositionType5)
                    If actionIsChanged Then
                        For Each good As entity.egais.waybill.waybillGood In waybill.goods
                            ' Same position-building rule as the version 1 branch, but using the
                            ' version 2 position type and its InformF2RegId field. All positions
                            ' are sent, including unchanged ones, whenever at least one quantity
                            ' differs.
                            content.Add(New egaisSchema.PositionType5 With {
                                .Identity = good.identity,
                                .RealQuantity = good.realQuantity,
                                .InformF2RegId = waybill.form2.positions.Where(Function(p) p.identity = good.identity).First.form2regInfo
                                })
                        Next
                    End If
                    eg2act.Content = content.ToArray

                    eg2.Document.Item = eg2act
                    savePath = Paths.AppDataPath & "\egais\to_send\WaybillAct_v2.xml"
                    xmlHelper.serialize(eg2, savePath)

                Case 3
                    Dim eg3 As egaisSchema.Documents = New egaisSchema.Documents With {
                        .Owner = New egaisSchema.SenderInfo With {
                        .FSRAR_ID = CyvaZa.main.egais.fsrar_id
                    },
                        .Document = New egaisSchema.DocBody With {
                         .ItemElementName = egaisSchema.ItemChoiceType.WayBillAct_v3
                     }
                }
                    ' Version 3 repeats the version 2 structure with its own header, acceptance
                    ' enum and position types. The file name and the endpoint chosen later both
                    ' end in _v3, and they must stay paired.
                    Dim eg3act As egaisSchema.WayBillActType_v3 = New egaisSchema.WayBillActType_v3 With {
            .Header = New egaisSchema.WayBillActType_v3Header With {
                .ActDate = Now,
                .WBRegId = waybill.form2.regId,
                .ACTNUMBER = Now.ToString("yyyyMMddHHmmss"),
                .IsAccept = If(isAccept, If(actionIsChanged, egaisSchema.AcceptType2.Differences, egaisSchema.AcceptType2.Accepted), egaisSchema.AcceptType2.Rejected),
                .Note = executionComment
            }
        }
                    Dim content As New List(Of egaisSchema.PositionType7)
                    If actionIsChanged Then
                        For Each good As entity.egais.waybill.waybillGood In waybill.goods
                            content.Add(New egaisSchema.PositionType7 With {
                                .Identity = good.identity,
                                .RealQuantity = good.realQuantity,
                                .InformF2RegId = waybill.form2.positions.Where(Function(p) p.identity = good.identity).First.form2regInfo
                                })
                        Next
                    End If
                    eg3act.Content = content.ToArray

                    eg3.Document.Item = eg3act
                    savePath = Paths.AppDataPath & "\egais\to_send\WaybillAct_v3.xml"

                    xmlHelper.serialize(eg3, savePath)

                Case 4
                    Dim eg4 As egaisSchema.Documents = New egaisSchema.Documents With {
                        .Owner = New egaisSchema.SenderInfo With {
                        .FSRAR_ID = CyvaZa.main.egais.fsrar_id
                    },
                        .Document = New egaisSchema.DocBody With {
                         .ItemElementName = egaisSchema.ItemChoiceType.WayBillAct_v4
                     }
                }
                    ' Version 4 follows the same pattern as version 3, with the _v4 types and the
                    ' AcceptType2_v4 enum.
                    Dim eg4act As egaisSchema.WayBillActType_v4 = New egaisSchema.WayBillActType_v4 With {
            .Header = New egaisSchema.WayBillActType_v4Header With {
                .ActDate = Now,
                .WBRegId = waybill.form2.regId,
                .ACTNUMBER = Now.ToString("yyyyMMddHHmmss"),
                .IsAccept = If(isAccept, If(actionIsChanged, egaisSchema.AcceptType2_v4.Differences, egaisSchema.AcceptType2_v4.Accepted), egaisSchema.AcceptType2_v4.Rejected),
                .Note = executionComment
            }
        }
                    Dim content As New List(Of egaisSchema.PositionType7_v4)
                    If actionIsChanged Then
                        For Each good As entity.egais.waybill.waybillGood In waybill.goods
                            content.Add(New egaisSchema.PositionType7_v4 With {
                                .Identity = good.identity,
                                .RealQuantity = good.realQuantity,
                                .InformF2RegId = waybill.form2.positions.Where(Function(p) p.identity = good.identity).First.form2regInfo
                                })
                        Next
                    End If
                    eg4act.Content = content.ToArray

                    eg4.Document.Item = eg4act
                    savePath = Paths.AppDataPath & "\egais\to_send\WaybillAct_v4.xml"
                    xmlHelper.serialize(eg4, savePath)
            End Select

            ' In test mode the serialised file is left in to_send, nothing is uploaded, and a new
            ' random GUID is returned as the answer. waybill.replyId is not assigned in this
            ' branch.
            If CyvaZa.main.testMode Then
                Return New egais.answerFromUtm With {.answer = Guid.NewGuid.ToString, .result = True}
            Else
                Dim res As New egais.answerFromUtm
                ' The endpoint has to match the document type written above for the same version.
                ' If the version is not 1 to 4, res keeps its defaults with result False, and the
                ' user sees the send-failure message.
                Select Case waybill.version
                    Case 1
                        res = egais.sendFileCmd("/opt/in/WayBillAct", savePath)
                    Case 2
                        res = egais.sendFileCmd("/opt/in/WayBillAct_v2", savePath)
                    Case 3
                        res = egais.sendFileCmd("/opt/in/WayBillAct_v3", savePath)
                    Case 4
                        res = egais.sendFileCmd("/opt/in/WayBillAct_v4", savePath)
                End Select

                Nlogger.Debug("Получен ответ от УТМ: " & res.answer)
                If Not res.result Then
                    Dim msg As String = "Не удалось отправить акт в ЕГАИС, возможно, УТМ не запущен."
                    MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Nlogger.Error(msg)
                    Return New egais.answerFromUtm With {.result = False}
                End If

                Nlogger.Debug("Разбираю ответ от УТМ")
                ' UTM acknowledges an upload with a small XML reply. The replyId is the text of
                ' its first "url" element, and the same value is later used to find tickets in the
                ' /opt/out list.
                Dim xml As New Xml.XmlDocument With {
                    .InnerXml = res.answer
                }
                Dim replyId As String
                Nlogger.Debug("Получаю РеплиИд из ответа")
                replyId = xml.GetElementsByTagName("url").Item(0).InnerText

                Nlogger.Debug("ReplyId: " & replyId)

                Nlogger.Debug("Отправка акта в ЕГАИС завершена")

                ' waybill is a reference type, so the caller's object receives the replyId
                ' directly; the value is also returned in answer.
                waybill.replyId = replyId

                Return New egais.answerFromUtm With {.answer = replyId, .result = True}
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка отправки акта для накладной в ЕГАИС", ex, True)
            Return New egais.answerFromUtm With {.result = False}
        End Try
    End Function

    ''' <summary>
    ''' Performs a GET against UTM. With fullPath False, url is appended to utmUrl, so
    ''' getCmd("/opt/out") requests the configured base address followed by /opt/out. With fullPath
    ''' True, url must already be absolute. The body is returned whole as text, with result True.
    ''' </summary>
    Public Shared Function getCmd(url As String, Optional fullPath As Boolean = False) As egais.answerFromUtm
        Try
            Dim addr = If(fullPath, "", CyvaZa.main.egais.utmUrl) & url
            Dim httpRequest As Net.HttpWebRequest = Net.WebRequest.Create(addr)
            httpRequest.Method = "GET"

            ' GetResponse throws WebException both for connection problems and for non-success
            ' HTTP statuses. All of these are reported through the first Catch with a single
            ' generic message, without telling them apart.
            Dim httpResponse As Net.HttpWebResponse = httpRequest.GetResponse()
            Dim responseStream = httpResponse.GetResponseStream
            ' StreamReader without an explicit encoding defaults to UTF-8 and switches to another
            ' encoding only when the body starts with a byte order mark.
            Dim sr = New IO.StreamReader(responseStream)

            Dim response = sr.ReadToEnd()
            ' Closing the response also closes its stream, so the reader does not need a separate
            ' Close.
            httpResponse.Close()

            Return New egais.answerFromUtm With {.result = True, .answer = response}

        Catch wEx As Net.WebException
            Nlogger.Error(wEx, "Ошибка при получении данных из ЕГАИС, возможно, УТМ не запущен, либо указан неверный путь к УТМ.")
            MessageBox.Show("Ошибка при получении данных из ЕГАИС, возможно, УТМ не запущен, либо указан неверный путь к УТМ.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return New egais.answerFromUtm With {.result = False}
        Catch ex As Exception
            Dim msg As String = "Ошибка при выполнении команды GET к ЕГАИС"
            frm_errorMsg.error(msg, ex, True)
            Return New egais.answerFromUtm With {.result = False}
        End Try
    End Function

    ''' <summary>
    ''' Uploads the file at filePath to utmUrl &amp; url as a single multipart/form-data field named
    ''' xml_file and returns the response body. Before sending, the file on disk is rewritten in
    ''' place. WebException is classified by status to choose a user message, and any other failure
    ''' goes to the generic error form; both paths return result False.
    ''' </summary>
    Public Shared Function sendFileCmd(ByVal url As String, ByVal filePath As String) As egais.answerFromUtm
        Try
            'Открываем файл
            Dim fileText As String = IO.File.ReadAllText(filePath)
            'Заменяем & на &amp;
            fileText = Replace(fileText, "&", "&amp;")
            'Сохраняем файл
            IO.File.WriteAllText(filePath, fileText)

            ' Unlike getCmd, the path is always prefixed with utmUrl here, so callers pass only
            ' the /opt/in/... part.
            url = CyvaZa.main.egais.utmUrl & url

            'Это типа 'разделитель' между составляющими запроса - строка из букв и символов абы чего.
            'Можно и без рандома, но вдруг ЕГАИС не любят повторение :)
            Dim boundary As String = System.IO.Path.GetRandomFileName()

            'И строка-описание, мол передаём файл
            Dim preData As New Text.StringBuilder
            With preData
                ' AppendLine uses Environment.NewLine, which is CRLF on Windows, as multipart
                ' framing requires. The empty AppendLine at the end produces the blank line that
                ' separates the part headers from the file bytes.
                .AppendLine("--" & boundary)
                .Append("Content-Disposition: form-data; name=""xml_file"";")
                .AppendFormat("filename=""{0}""", IO.Path.GetFileName(filePath))
                .AppendLine()
                .AppendLine("Content-Type: text/xml; charset=utf-8")
                .AppendLine()
            End With

            'Вот таким образом переводим строку в поток байт
            Dim preDataByte() As Byte = Encoding.UTF8.GetBytes(preData.ToString())

            'Кодируем завершающий разделитель, к нему мы ещё вернёмся
            Dim postDataByte() As Byte = Encoding.ASCII.GetBytes(vbNewLine & "--" & boundary & "--" & vbNewLine)

            'Теперь создаём официальный запрос на передачу: в начале его заголовка укажем тип содержимого в виде нашего бессмысленного разделителя.
            'В таком виде я видел большинство реализаций
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(url)
            With request
                .ContentType = "multipart/form-data; boundary=" & boundary
                ' ContentLength has to equal exactly the number of bytes written to the request
                ' stream. For example, 150 preamble bytes + a 2000-byte file + 20 closing bytes
                ' gives 2170. The file length is measured after the rewrite above, so it matches
                ' what ReadAllBytes returns below, provided the file is not changed in between.
                .ContentLength = preDataByte.Length + New IO.FileInfo(filePath).Length + postDataByte.Length
                .Method = "POST"
                ' Timeout is in milliseconds, so 20000 gives UTM 20 seconds. When it expires, a
                ' WebException with status Timeout is raised and handled by its own message below.
                .Timeout = 20000
            End With

            'И затем передаём сами данные - поток с нашими данными. Записываем их
            Dim stream = request.GetRequestStream()
            With stream
                .Write(preDataByte, 0, preDataByte.Length)
                'Для больших файлов читайте кусками!
                Dim fileBytes() As Byte = My.Computer.FileSystem.ReadAllBytes(filePath)
                .Write(fileBytes, 0, fileBytes.Length)
                .Write(postDataByte, 0, postDataByte.Length)

                ' Closing the request stream finishes the body; the request is completed and the
                ' reply read only at GetResponse afterwards.
                .Close()
            End With
            'Отправляем и получаем ответ - можно реализовать и через Async.
            Dim response As Net.HttpWebResponse = request.GetResponse
            Dim responseStream = response.GetResponseStream

            Dim sr = New IO.StreamReader(responseStream)
            Dim responseText As String = sr.ReadToEnd()
            response.Close()
            Nlogger.Debug("Ответ отправки файла: " & responseText)

            Return New egais.answerFromUtm With {.result = True, .answer = responseText}
        Catch wEx As Net.WebException
            Dim showMessageError As Boolean = False
            Try
                Select Case wEx.Status
                    Case Net.WebExceptionStatus.ProtocolError
                        ' ProtocolError means UTM answered with a non-success HTTP status, and
                        ' wEx.Response then holds that reply, including its body. Any status other
                        ' than 500 (for example 404) only logs the details and falls through to
                        ' the generic error form.
                        Dim status = CType(wEx.Response, Net.HttpWebResponse).StatusCode
                        Nlogger.Debug("Status Code : " & status)
                        Nlogger.Debug("Status Description : " & CType(wEx.Response, Net.HttpWebResponse).StatusDescription)

                        Dim answer = New IO.StreamReader(wEx.Response.GetResponseStream).ReadToEnd()
                        Nlogger.Debug("Ответ исключения: " & answer)
                        If status = Net.HttpStatusCode.InternalServerError Then
                            MessageBox.Show("При попытке отправить файл в ЕГАИС возникла ошибка в УТМ: " & vbNewLine & answer & vbNewLine & vbNewLine & _
                                            "Повторите попытку или обратитесь в службу технической поддержки.", "TELLAVEL.Market - ошибка УТМ ЕГАИС", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Select Case True takes the first Case whose condition holds. Two
                            ' known error texts are logged; three more are recognised but do
                            ' nothing, which keeps them out of the monitoring event. Any other 500
                            ' body raises an alarm event through ZidiumHelper.
                            Select Case True
                                Case answer.Contains("CKR_DEVICE_ERROR")
                                    Nlogger.Error("Возникла ошибка: CKR_DEVICE_ERROR")
                                Case answer.ToLower.Contains("проверка не пройдена")
                                    Nlogger.Error("Не пройдена проверка акцизной марки")
                                Case answer.ToLower.Contains("не найдено хранилище ключей")
                                Case answer.ToLower.Contains("не удалось подписать документ")
                                Case answer.ToLower.Contains("лицензия на вид деятельности не действует")
                                Case Else
                                    ZidiumHelper.sendEvent("Ошибка 500", "Ошибка отправки файла в ЕГАИС", Zidium.Api.EventImportance.Alarm, True)
                            End Select
                            showMessageError = True
                        End If
                    Case Net.WebExceptionStatus.Timeout
                        MessageBox.Show("Ошибка сети: время ожидания истекло. " & vbNewLine & vbNewLine & _
                                        "Не удалось отправить файл в ЕГАИС, т.к. УТМ не вернул ответ за указанный промежуток времени. " & vbNewLine & vbNewLine & _
                                        "Возможно, УТМ не запущен.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        showMessageError = True
                    Case Net.WebExceptionStatus.ConnectFailure
                        MessageBox.Show("Ошибка сети: соединение не установлено. " & vbNewLine & vbNewLine & _
                                        "Не удалось отправить файл в ЕГАИС, т.к. связь с УТМ не удалось установить." & vbNewLine & vbNewLine & _
                                        "Возможно, УТМ не запущен.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        showMessageError = True
                    Case Else
                        Nlogger.Debug("Статус исключения webException: " & wEx.Status.ToString)
                End Select
            Catch ex As Exception
                Nlogger.Error(wEx, "Не удалось разобрать ответ от исключения webException")
            End Try

            If Not showMessageError Then
                frm_errorMsg.error("Ошибка при отправке файла в ЕГАИС", wEx, True)
            End If

            Return New egais.answerFromUtm With {.result = False}
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при отправке файла в ЕГАИС", ex, True)
            Return New egais.answerFromUtm With {.result = False}
        End Try
    End Function

    ''' <summary>
    ''' Numeric codes written to the action column of egaisActionsJournal by getStock: 0 for the
    ''' first-register (warehouse) stock query and 1 for the shop query.
    ''' </summary>
    Public Enum egaisActions
        requestStockInReg1 = 0
        requestStockInReg2 = 1
    End Enum

    ''' <summary>
    ''' Renders a node and its descendants as indented-free tag text. Elements get their opening and
    ''' closing tags, and text nodes contribute only their text. A newline follows each closing tag,
    ''' and one follows an opening tag only when its first child is an element. For example,
    ''' &lt;a&gt;&lt;b&gt;x&lt;/b&gt;&lt;/a&gt; becomes "&lt;a&gt;", newline,
    ''' "&lt;b&gt;x&lt;/b&gt;", newline, "&lt;/a&gt;", newline. Attributes are not included, and an
    ''' empty element &lt;c/&gt; becomes "&lt;c&gt;&lt;/c&gt;" followed by a newline.
    ''' </summary>
    Public Shared Function xmlToStrin(ByVal xmlNode As Xml.XmlNode) As String
        Try
            Dim info As String = String.Empty

            info &= If(xmlNode.Name = "#text", "", "<" & xmlNode.Name & ">")

            If xmlNode.HasChildNodes Then
                If xmlNode.ChildNodes(0).Name <> "#text" Then
                    info &= vbNewLine
                End If
                For Each node As XmlNode In xmlNode.ChildNodes
                    info &= xmlToStrin(node)
                Next
            Else
                info &= xmlNode.InnerText
            End If
            info &= If(xmlNode.Name = "#text", "", "</" & xmlNode.Name & ">")
            If xmlNode.Name <> "#text" Then
                info &= vbNewLine
            End If

            Return info
        Catch ex As Exception
            frm_errorMsg.error("Ошибка преобразования строки", ex, True)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Fetches a certificate from a full UTM address and maps it into entity.egais.form2, with its
    ''' positions. It handles two document kinds: TTNInformBReg (form B) and TTNInformF2Reg (form
    ''' 2). It returns Nothing only when the request fails. For any other document kind it returns
    ''' the initial empty form2. When an exception occurs, the Catch reports it and the method
    ''' returns whatever form2 holds at that point, which can be partly filled.
    ''' </summary>
    Private Shared Function getForm2FromAddress(address As String) As entity.egais.form2
        Nlogger.Debug("Просмотр справки формы 2 по адресу: " & address)
        Dim form2 As New entity.egais.form2
        Try
            Dim answer As egais.answerFromUtm = getCmd(address, True)
            If Not answer.result Then
                MessageBox.Show("Произошла ошибка при получении данных от УТМ, возможно, УТМ не запущен.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error("Произошла ошибка получения данных от УТМ")
                Return Nothing
            End If
            ' xmlHelper.Deserialize maps the whole reply onto the generated schema classes.
            ' ItemElementName says which concrete type Document.Item holds, so the cast in each
            ' branch depends on that check.
            Dim egaisDoc = xmlHelper.Deserialize(Of egaisSchema.Documents)(answer.answer)
            Select Case egaisDoc.Document.ItemElementName
                Case egaisSchema.ItemChoiceType.TTNInformBReg
                    Dim fb As egaisSchema.WayBillInformBRegType = egaisDoc.Document.Item
                    Dim eg1head As egaisSchema.OrgInfo = fb.Header.Shipper

                    Nlogger.Debug("Добавляю в список информацию о справке Б")
                    form2 = New entity.egais.form2 With {
                    .identity = fb.Header.Identity,
                    .utmAddress = address,
                    .waybillDate = fb.Header.WBDate,
                    .regId = fb.Header.WBRegId,
                    .waybillNumber = fb.Header.WBNUMBER,
                    .waybillShipper = New entity.egais.shipper With {
                        .inn = eg1head.INN,
                        .kpp = eg1head.KPP,
                        .name = eg1head.FullName
                    }
                }
                    For Each fbPos As egaisSchema.InformBPositionType In fb.Content
                        form2.positions.Add(New entity.egais.form2.form2position With {
                            .identity = fbPos.Identity,
                            .form2regInfo = fbPos.InformBRegId
                        })
                    Next

                Case egaisSchema.ItemChoiceType.TTNInformF2Reg
                    Dim egB As egaisSchema.WayBillInformF2RegType = egaisDoc.Document.Item
                    ' In form 2 the shipper is a choice element whose Item is read as ULType. A
                    ' different organisation kind in that choice fails the conversion, and the
                    ' Catch then returns the still-empty form2.
                    Dim egBheader As egaisSchema.ULType = egB.Header.Shipper.Item
                    Nlogger.Debug("Добавляю в список информацию о справке 2")
                    form2 = New entity.egais.form2 With {
                    .identity = egB.Header.Identity,
                    .utmAddress = address,
                    .waybillDate = egB.Header.WBDate,
                    .regId = egB.Header.WBRegId,
                    .waybillNumber = egB.Header.WBNUMBER,
                    .waybillShipper = New entity.egais.shipper With {
                        .inn = egBheader.INN,
                        .kpp = egBheader.KPP,
                        .name = egBheader.FullName
                    }
                }
                    For Each fbPos As egaisSchema.InformF2PositionType In egB.Content
                        form2.positions.Add(New entity.egais.form2.form2position With {
                            .identity = fbPos.Identity,
                            .form2regInfo = fbPos.InformF2RegId
                        })
                    Next

            End Select
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения формы 2 из адреса", ex, False)
        End Try

        Return form2
    End Function

    ''' <summary>
    ''' Fetches a waybill from a full UTM address and maps versions 1 to 4 into
    ''' entity.egais.waybill, setting version to match. It has no Try block, so a deserialisation or
    ''' cast error propagates to the caller and aborts getEgaisWaybills_new. For a document of
    ''' another kind, only utmAddress is set on the result.
    ''' </summary>
    Private Shared Function getWaybillFromAddress(address As String) As entity.egais.waybill
        Nlogger.Debug("Просмотр накладной по адресу: " & address)
        Dim answer As egais.answerFromUtm = getCmd(address, True)
        If Not answer.result Then
            MessageBox.Show("Произошла ошибка при получении данных от УТМ, возможно, УТМ не запущен", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Nlogger.Error("Произошла ошибка при получении данных от УТМ")
            Return Nothing
        End If

        Dim egaisDoc = xmlHelper.Deserialize(Of egaisSchema.Documents)(answer.answer)

        Dim waybill As New entity.egais.waybill With {
            .utmAddress = address
        }
        Select Case egaisDoc.Document.ItemElementName
            Case egaisSchema.ItemChoiceType.WayBill
                Dim wb As egaisSchema.WayBillType = egaisDoc.Document.Item
                With waybill
                    .Date = wb.Header.Date
                    .identity = wb.Identity
                    .number = wb.Header.NUMBER
                    .version = 1
                End With

                ' The version 1 shipper is an OrgInfo with INN, KPP and FullName directly on it.
                ' Versions 2 to 4 wrap the shipper in a choice whose Item is read as ULType.
                Dim eg1head As egaisSchema.OrgInfo = wb.Header.Shipper
                waybill.shipper = New entity.egais.shipper With {
                    .inn = eg1head.INN,
                    .kpp = eg1head.KPP,
                    .name = eg1head.FullName
                }
                For Each good As egaisSchema.PositionType In wb.Content
                    waybill.goods.Add(New entity.egais.waybill.waybillGood With {
                        .name = good.Product.FullName,
                        .alcCode = good.Product.AlcCode,
                        .productCode = good.Product.ProductVCode,
                        .alcVolume = good.Product.AlcVolume,
                        .capacity = good.Product.Capacity,
                        .identity = good.Identity,
                        .price = good.Price,
                        .quantity = good.Quantity
                    })
                Next

            Case egaisSchema.ItemChoiceType.WayBill_v2
                Dim wb2 As egaisSchema.WayBillType_v2 = egaisDoc.Document.Item
                With waybill
                    .Date = wb2.Header.Date
                    .identity = wb2.Identity
                    .number = wb2.Header.NUMBER
                    .version = 2
                End With
                Dim eg2head As egaisSchema.ULType = wb2.Header.Shipper.Item

                waybill.shipper = New entity.egais.shipper With {
                    .inn = eg2head.INN,
                    .kpp = eg2head.KPP,
                    .name = eg2head.FullName
                }
                For Each good As egaisSchema.PositionType4 In wb2.Content
                    waybill.goods.Add(New entity.egais.waybill.waybillGood With {
                        .name = good.Product.FullName,
                        .alcCode = good.Product.AlcCode,
                        .productCode = good.Product.ProductVCode,
                        .alcVolume = good.Product.AlcVolume,
                        .capacity = good.Product.Capacity,
                        .identity = good.Identity,
                        .price = good.Price,
                        .quantity = good.Quantity
                    })
                Next

            Case egaisSchema.ItemChoiceType.WayBill_v3
                Dim wb3 As egaisSchema.WayBillType_v3 = egaisDoc.Document.Item
                With waybill
                    .Date = wb3.Header.Date
                    .identity = wb3.Identity
                    .number = wb3.Header.NUMBER
                    .version = 3
                End With
                Dim eg3head As egaisSchema.ULType = wb3.Header.Shipper.Item

                waybill.shipper = New entity.egais.shipper With {
                    .inn = eg3head.INN,
                    .kpp = eg3head.KPP,
                    .name = eg3head.FullName
                }
                For Each good As egaisSchema.PositionType6 In wb3.Content
                    waybill.goods.Add(New entity.egais.waybill.waybillGood With {
                       .name = good.Product.FullName,
                       .alcCode = good.Product.AlcCode,
                       .productCode = good.Product.ProductVCode,
                       .alcVolume = good.Product.AlcVolume,
                       .capacity = good.Product.Capacity,
                       .identity = good.Identity,
                       .price = good.Price,
                       .quantity = good.Quantity
                   })
                Next

            Case egaisSchema.ItemChoiceType.WayBill_v4
                Nlogger.Debug("Наклдная в.4")
                Dim wb4 As egaisSchema.WayBillType_v4 = egaisDoc.Document.Item
                With waybill
                    .Date = wb4.Header.Date
                    .identity = wb4.Identity
                    .number = wb4.Header.NUMBER
                    .version = 4
                End With
                Dim eg4head As egaisSchema.ULType = wb4.Header.Shipper.Item

                waybill.shipper = New entity.egais.shipper With {
                    .inn = eg4head.INN,
                    .kpp = eg4head.KPP,
                    .name = eg4head.FullName
                }
                For Each good As egaisSchema.PositionType_v4 In wb4.Content
                    waybill.goods.Add(New entity.egais.waybill.waybillGood With {
                        .name = good.Product.FullName,
                        .alcCode = good.Product.AlcCode,
                        .productCode = good.Product.ProductVCode,
                        .alcVolume = good.Product.AlcVolume,
                        .capacity = good.Product.Capacity,
                        .identity = good.Identity,
                        .price = good.Price,
                        .quantity = good.Quantity
                    })
                Next
        End Select

        Return waybill
    End Function

    ''' <summary>
    ''' Sets status, acceptStatus, statusText and replyId on each waybill from the egaisTTN table
    ''' and the ticket list in /opt/out. It reads w.form2.regId, so setWaybillsForm2 must run first.
    ''' For a waybill left without a unique certificate, regId holds a placeholder text; the query
    ''' then normally finds no row, and the earlier error status stays.
    ''' </summary>
    Private Shared Function setWaybillsStatus(ByRef waybillsList As List(Of entity.egais.waybill)) As Boolean
        'Разбираем статусы накладных на основе тикетов
        Nlogger.Debug("Разбор статусов накланых")
        Dim answer As egais.answerFromUtm = getCmd("/opt/out", False)
        Nlogger.Debug("Ответ GET от УТМ: " & answer.answer)
        If Not answer.result Then
            MessageBox.Show("Произошла ошибка при попытке загрузить данные из УТМ, возможно, УТМ не запущен.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Nlogger.Error("Произошла ошибка при попытке загрузить данные из УТМ.")
            Return False
        End If
        Dim xml As New Xml.XmlDocument With {.InnerXml = answer.answer}

        'Смотрим тикеты
        For Each w As entity.egais.waybill In waybillsList
            Nlogger.Debug("Проверяю, нет ли записи о данной накладной в базе. Наклдная num:" & w.number & "; id: " & w.identity & "; from2.regId: " & w.form2.regId)
            ' regBid is matched against the certificate regId, with apostrophes doubled for the
            ' SQL literal. The row count chooses the case: 0 rows, exactly 1 row, or more than 1.
            Dim wbInDb As DataTable = SQLSelect("SELECT replyId, is_Accepted FROM egaisTTN WHERE regBid='" & Replace(w.form2.regId, "'", "''") & "'").Tables(0)
            'Обновляем внутренний статус документа
            Select Case wbInDb.Rows.Count
                Case 0
                    Nlogger.Debug("Не найдено совпадений в базе по накладной")
                    ' The status is changed to new only while it is still unknown. This keeps
                    ' notFoundForm2 and foundMoreOneForm2 from setWaybillsForm2 when the database
                    ' has no row.
                    If w.status = entity.egais.waybillStatuses.unknown Then
                        w.status = entity.egais.waybillStatuses.new
                        w.statusText = "Новая накладная"
                    End If
                Case 1
                    w.status = entity.egais.waybillStatuses.old
                    ' is_Accepted is compared with the waybillActeptStatuses values. Any other
                    ' stored value leaves acceptStatus and statusText as they were, while status
                    ' still becomes old.
                    Select Case CInt(wbInDb.Rows(0)("is_Accepted"))
                        Case entity.egais.waybillActeptStatuses.reject
                            w.acceptStatus = entity.egais.waybillActeptStatuses.reject
                            w.statusText = "Накладная была отклонена Вами"
                        Case entity.egais.waybillActeptStatuses.accept
                            w.acceptStatus = entity.egais.waybillActeptStatuses.accept
                            w.statusText = "Накладная была принята Вами"
                        Case entity.egais.waybillActeptStatuses.sendedAct
                            w.acceptStatus = entity.egais.waybillActeptStatuses.sendedAct
                            w.statusText = "Для накладной был отправлен акт расхождения"
                    End Select
                    w.replyId = wbInDb.Rows(0)("replyId").ToString
                    Nlogger.Debug("Найдена одна запись о накладной с replyId:" & w.replyId)
                Case Else
                    Nlogger.Debug("Найдено более одной записи о накладной в базе с regId " & w.form2.regId)
                    w.status = entity.egais.waybillStatuses.moreOneDocumentInDb
                    w.statusText = "Ошибка: для накладной найдено более одной записи в БД"
            End Select

            If w.status = entity.egais.waybillStatuses.old Then
                Nlogger.Debug("Разбираю тикеты для накланой")
                ' The /opt/out list has root element A, with url children that carry a replyId
                ' attribute. Tickets that answer an uploaded act share that act's replyId, so this
                ' XPath selects every ticket for the waybill.
                Dim ticketsForWaybill As XmlNodeList = xml.SelectNodes("/A/url[@replyId='" & w.replyId & "']")
                If ticketsForWaybill.Count = 0 Then
                    Nlogger.Debug("Тикетов для накладной нет")
                    w.statusText &= vbNewLine & "Акт отправлен, ответа нет"
                Else
                    Nlogger.Debug("Для накладной обнаружено " & ticketsForWaybill.Count & " тикетов")
                    w.statusText &= vbNewLine & "Найдено тикетов: " & ticketsForWaybill.Count

                    For Each ticket As XmlNode In ticketsForWaybill
                        Dim ticketAddress As String = ticket.InnerText
                        Nlogger.Debug("Запрашиваю тикет по адресу: " & ticketAddress)
                        Debug.WriteLine("ticket adress: " & ticketAddress)
                        Dim answerTicket As egais.answerFromUtm = getCmd(ticketAddress, True)
                        If Not answerTicket.result Then
                            Nlogger.Debug("Ошибка при получении данных из УТМ о тикете")
                            w.statusText &= vbNewLine & "Не удалось получить данные из тикета"
                            Continue For
                        End If
                        Nlogger.Debug("Содержимое тикета: " & answerTicket.answer)
                        Dim egaisDoc = xmlHelper.Deserialize(Of egaisSchema.Documents)(answerTicket.answer)
                        ' Every matched document is treated as a TicketType, and no Try block
                        ' guards this conversion. A ticket carries either Result (with Conclusion
                        ' and Comments) or OperationResult (with name, result and comment), and
                        ' the branch below reads whichever is present.
                        Dim egaisTicket As egaisSchema.TicketType = egaisDoc.Document.Item
                        Dim parseTicket As String = vbNewLine & "-----------------" & vbNewLine & "Тикет  от " & egaisTicket.TicketDate & " документ " & egaisTicket.DocType & vbNewLine
                        If Not egaisTicket.Result Is Nothing Then
                            parseTicket &= "Результат: " & egaisTicket.Result.Conclusion.ToString & " комментарий: " & egaisTicket.Result.Comments
                        Else
                            parseTicket &= "Операция: " & egaisTicket.OperationResult.OperationName & " результат: " & egaisTicket.OperationResult.OperationResult.ToString & " комментарий: " & egaisTicket.OperationResult.OperationComment
                        End If

                        w.statusText &= parseTicket
                    Next
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Links each waybill to its certificate by requiring all five keys to be equal: date, number,
    ''' identity, shipper INN and shipper KPP. Zero matches, or several different certificates, put
    ''' a placeholder form2 with an explanatory regId on the waybill together with an error status.
    ''' </summary>
    Private Shared Function setWaybillsForm2(ByRef waybillsList As List(Of entity.egais.waybill), form2List As List(Of entity.egais.form2)) As Boolean
        Nlogger.Debug("Ввыборка F2 для накладных")
        For Each wb As entity.egais.waybill In waybillsList
            ' Where is lazy, so form2.Count, First and Last each run the filter over form2List
            ' again. And, unlike AndAlso, evaluates all five comparisons even after one fails.
            Dim form2 As IEnumerable(Of entity.egais.form2) = form2List.Where(Function(f) _
                                                                                   f.waybillDate = wb.Date _
                                                                                   And f.waybillNumber = wb.number _
                                                                                   And f.identity = wb.identity _
                                                                                   And f.waybillShipper.inn = wb.shipper.inn _
                                                                                   And f.waybillShipper.kpp = wb.shipper.kpp _
                                                                                   )
            Nlogger.Debug("Накладная. Num: " & wb.number & "; identity: " & wb.identity & ". F2 count" & form2.Count)
            Select Case form2.Count
                Case 0
                    wb.form2 = New entity.egais.form2 With {.regId = "Не найдена справка формы 2"}
                    wb.status = entity.egais.waybillStatuses.notFoundForm2
                    wb.statusText = "Не найдена справка формы 2"

                Case 1
                    wb.form2 = form2.First

                Case 2
                    ' Two matches are accepted when they share a regId, because then they describe
                    ' the same certificate listed twice. Three or more matches are treated as an
                    ' error even when all regIds are equal.
                    If form2.First.regId = form2.Last.regId Then
                        wb.form2 = form2.First
                    Else
                        wb.form2 = New entity.egais.form2 With {.regId = "Найдено 2 справки формы 2"}
                        wb.status = entity.egais.waybillStatuses.foundMoreOneForm2
                        wb.statusText = "Найдено 2 справки формы 2"
                    End If

                Case Else
                    wb.form2 = New entity.egais.form2 With {.regId = "Найдено большей одной справки формы 2"}
                    wb.status = entity.egais.waybillStatuses.foundMoreOneForm2
                    wb.statusText = "Найдено больше одной справки формы 2"

            End Select

        Next

        Return True
    End Function

    ''' <summary>
    ''' Loads waybills as entity objects in this order: list /opt/out, sort the addresses into
    ''' waybills and certificates, fetch the certificates, fetch and de-duplicate the waybills, pair
    ''' them with certificates, then set their statuses. A failed list request gives an empty list
    ''' (not Nothing); any exception is reported and also gives an empty list.
    ''' </summary>
    Public Shared Function getEgaisWaybills_new() As List(Of entity.egais.waybill)
        Try
            Dim utmUrl As String = CyvaZa.main.egais.utmUrl
            Nlogger.Debug("Начинаю загрузку накладных из ЕГАИС. Путь к УТМ: " & utmUrl)

            Dim answer As egais.answerFromUtm = getCmd("/opt/out", False)
            Nlogger.Debug("Ответ GET от УТМ: " & answer.answer)
            If Not answer.result Then
                MessageBox.Show("Произошла ошибка при попытке загрузить данные из УТМ, возможно, УТМ не запущен.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error("Произошла ошибка при попытке загрузить данные из УТМ.")
                Return New List(Of entity.egais.waybill)
            End If

            Dim xml As New Xml.XmlDocument With {.InnerXml = answer.answer}
            Dim wbAddress As New List(Of String)
            Dim fbAddress As New List(Of String)
            Nlogger.Debug("Начинаю разбор адресов документов")
            ' ChildNodes(1) is the root A element only when the reply starts with an XML
            ' declaration node at index 0; the loop then goes over every url entry in the list.
            For Each child As Xml.XmlNode In xml.ChildNodes(1).ChildNodes
                Dim addressLower = child.InnerText.ToLower
                Select Case True
                    ' Matching is done on the lowercased address. The trailing slash in
                    ' "/opt/out/waybill/" keeps the version 1 pattern from matching waybill_v2,
                    ' _v3 or _v4 addresses; those are caught by their own patterns.
                    Case addressLower.Contains("/opt/out/waybill_v2/"),
                         addressLower.Contains("/opt/out/waybill/"),
                         addressLower.Contains("/opt/out/waybill_v3/"),
                         addressLower.Contains("/opt/out/waybill_v4/")

                        Nlogger.Debug("Найдена запись о накладной: " & child.InnerText)
                        wbAddress.Add(child.InnerText)
                    Case addressLower.Contains("/opt/out/form2reginfo/"),
                         addressLower.Contains("/opt/out/formbreginfo/")
                        Nlogger.Debug("Найдена запись о справке 2: " & child.InnerText)
                        fbAddress.Add(child.InnerText)
                End Select
            Next
            Nlogger.Debug("Разбор адресов документов закончен")

            Dim f2List As New List(Of entity.egais.form2)
            Nlogger.Debug("Разбираю записи из справок Б\2")
            For Each fbAddrr As String In fbAddress
                ' Certificates whose fetch failed come back as Nothing and are skipped. A
                ' certificate of an unexpected kind is still added, as an empty form2.
                Dim newF2 = getForm2FromAddress(fbAddrr)
                If Not newF2 Is Nothing Then
                    f2List.Add(newF2)
                End If
            Next

            Dim waybillList As New List(Of entity.egais.waybill)
            Nlogger.Debug("Разбираю записи из накладных")
            For Each wbAddr As String In wbAddress

                Nlogger.Debug("Добавляю строку в список накладных." & wbAddr)
                Dim newWb = getWaybillFromAddress(wbAddr)
                If Not newWb Is Nothing Then
                    ' A waybill is skipped when one already kept has the same identity, number,
                    ' shipper INN and date. Version is not compared, so when two addresses carry
                    ' the same waybill in different versions, the first one listed wins.
                    If Not waybillList.Any(Function(x) _
                                           x.identity = newWb.identity _
                                           And x.number = newWb.number _
                                           And x.shipper.inn = newWb.shipper.inn _
                                           And x.Date = newWb.Date) Then

                        waybillList.Add(newWb)
                    End If
                End If
            Next

            ' The order of these two calls matters: status lookup reads form2.regId, which is
            ' assigned only by setWaybillsForm2. Their Boolean results are not checked.
            setWaybillsForm2(waybillList, f2List)
            setWaybillsStatus(waybillList)

            Return waybillList
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения накладных ЕГАИС", ex, True)
            Return New List(Of entity.egais.waybill)
        End Try
    End Function


    ''' <summary>
    ''' DataTable variant of the waybill load. It collects only waybill_v2 and form2reginfo
    ''' addresses and computes numeric status codes: 1 new, 2 recorded in the database, 3 several
    ''' database rows, 4 no certificate, 5 several certificates. Any single failed fetch, or any
    ''' exception, makes the whole call return Nothing.
    ''' </summary>
    Public Shared Function getEgaisWaybills() As DataTable
        Try
            Dim utmUrl As String = CyvaZa.main.egais.utmUrl
            Nlogger.Debug("Начинаю загрузку накладных из ЕГАИС")
            Nlogger.Debug("Путь к УТМ: " & utmUrl)

            Dim answer As egais.answerFromUtm = getCmd("/opt/out", False)
            Nlogger.Debug("Ответ GET от УТМ: " & answer.answer)
            If Not answer.result Then
                MessageBox.Show("Произошла ошибка при попытке загрузить данные из УТМ, возможно, УТМ не запущен.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error("Произошла ошибка при попытке загрузить данные из УТМ.")
                Return Nothing
            End If

            Dim xml As New Xml.XmlDocument With {.InnerXml = answer.answer}
            Nlogger.Debug("Ответ присвоен документу")
            Dim wbAddress As New List(Of String)
            Dim fbAddress As New List(Of String)
            Nlogger.Debug("Начинаю разбор адресов документов")
            For Each child As Xml.XmlNode In xml.ChildNodes(1).ChildNodes
                Dim addressLower = child.InnerText.ToLower
                Select Case True
                    Case addressLower.Contains("/opt/out/waybill_v2/")
                        Nlogger.Debug("Найдена запись о накладной: " & child.InnerText)
                        wbAddress.Add(child.InnerText)
                    Case addressLower.Contains("/opt/out/form2reginfo/")
                        Nlogger.Debug("Найдена запись о справке 2: " & child.InnerText)
                        fbAddress.Add(child.InnerText)
                End Select
            Next
            Nlogger.Debug("Разбор адресов документов закончен")

            Dim fbTable As New DataTable
            Dim fbCols() As String = {"regPath", "regId", "wbDate", "wbNumber", "wbId", "wbShipperINN", "wbShipperKPP"}
            For Each col As String In fbCols
                fbTable.Columns.Add(col, GetType(String))
            Next
            Nlogger.Debug("Разбираю записи из справок Б\2")
            For Each fbAddr As String In fbAddress
                Nlogger.Debug("Просмотр справки Б\2 по адресу: " & fbAddr)
                Dim answerFb As egais.answerFromUtm = getCmd(fbAddr, True)
                If Not answerFb.result Then
                    MessageBox.Show("Произошла ошибка при получении данных от УТМ, возможно, УТМ не запущен.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Nlogger.Error("Произошла ошибка получения данных от УТМ")
                    Return Nothing
                End If

                Dim xmlFb As String = answerFb.answer
                Dim fbXml As New Xml.XmlDocument With {.InnerXml = xmlFb}
                Nlogger.Debug("Присваиваю значения переменным")
                Dim wbFbRegId As String = fbXml.GetElementsByTagName("wbr:WBRegId").Item(0).InnerText
                ' Assigning InnerText to a Date converts it with the current culture. The value is
                ' stored back with Date.ToString, so the later string comparison in fbTable.Select
                ' works as long as both sides come from the same conversion.
                Dim wbFbDate As Date = fbXml.GetElementsByTagName("wbr:WBDate").Item(0).InnerText
                Dim wbFbNum As String = fbXml.GetElementsByTagName("wbr:WBNUMBER").Item(0).InnerText
                Dim wbFbwbIdentity As String = fbXml.GetElementsByTagName("wbr:Identity").Item(0).InnerText

                Dim wbFbsInn As String = String.Empty
                Dim wbFbsKpp As String = String.Empty

                Nlogger.Debug("Разбираю информацию о поставщике из справки 2")
                If fbAddr.ToLower.Contains("form2reginfo") Then
                    ' A form 2 shipper has a wrapper element between wbr:Shipper and the fields,
                    ' hence ChildNodes(0).ChildNodes. Only the oref: prefix is matched here, so
                    ' fields under other prefixes leave INN and KPP empty.
                    For Each fb2shipperOrg As Xml.XmlNode In fbXml.GetElementsByTagName("wbr:Shipper")(0).ChildNodes(0).ChildNodes
                        Select Case fb2shipperOrg.Name.ToLower
                            Case "oref:inn"
                                wbFbsInn = fb2shipperOrg.InnerText
                            Case "oref:kpp"
                                wbFbsKpp = fb2shipperOrg.InnerText
                        End Select
                    Next
                End If
                Nlogger.Debug("Добавляю в таблицу справок Б\2 строку с информацией")
                Nlogger.Debug("fbRegPath: " & fbAddr & "\fbRegId: " & wbFbRegId & "\wbDate:" & wbFbDate & "\wbNumber: " & wbFbNum &
                              "\wbId: " & wbFbwbIdentity & "\wbShipperINN: " & wbFbsInn & "\wbShipperKPP: " & wbFbsKpp)
                ' Every column is String, and the date is stored as text. This is what allows the
                ' single filter expression below to compare all five keys as strings.
                fbTable.Rows.Add(fbAddr, wbFbRegId, wbFbDate.ToString, wbFbNum, wbFbwbIdentity, wbFbsInn, wbFbsKpp)
            Next

            Dim waybillTable As New DataTable
            Dim wbCols() As String = {"path", "regBpath", "regId", "date", "number", "supplier", "names", "goods", "summ", "statusId", "statusText", "version"}
            For Each col In wbCols
                waybillTable.Columns.Add(col)
            Next

            Nlogger.Debug("Разбираю записи из накладных")
            For Each wbAddr As String In wbAddress
                Nlogger.Debug("Просмотр накладной по адресу: " & wbAddr)
                Dim answerWb As egais.answerFromUtm = getCmd(wbAddr, True)
                If Not answerWb.result Then
                    MessageBox.Show("Произошла ошибка при получении данных от УТМ, возможно, УТМ не запущен", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Nlogger.Error("Произошла ошибка при получении данных от УТМ")
                    Return Nothing
                End If

                Dim xmlWb As String = answerWb.answer
                Dim wbXml As New Xml.XmlDocument With {.InnerXml = xmlWb}

                Nlogger.Debug("Присваиваю значения переменным")
                Dim wbDate As Xml.XmlNodeList = wbXml.GetElementsByTagName("wb:Date")
                Dim wbNumber As Xml.XmlNodeList = wbXml.GetElementsByTagName("wb:NUMBER")
                Dim wbIdentity As Xml.XmlNodeList = wbXml.GetElementsByTagName("wb:Identity")
                If wbDate.Count = 0 Then wbDate = wbXml.GetElementsByTagName("wb2:Date")
                If wbNumber.Count = 0 Then wbNumber = wbXml.GetElementsByTagName("wb2:NUMBER")
                If wbIdentity.Count = 0 Then wbIdentity = wbXml.GetElementsByTagName("wb2:Identity")

                ' A waybill missing its date, number or identity under both the wb: and wb2:
                ' prefixes is skipped entirely and gets no row in the result.
                If wbDate.Count = 0 Or wbNumber.Count = 0 Or wbIdentity.Count = 0 Then
                    Nlogger.Debug("В накладной отсутствует один из параметров: date, number, identity")
                    Continue For
                End If

                Dim wbDateValue As Date = wbDate.Item(0).InnerText
                Dim wbNumberStr As String = wbNumber.Item(0).InnerText
                Dim wbIdentityStr As String = wbIdentity.Item(0).InnerText

                Dim wbSupplier As String = String.Empty
                Dim wbShipperInn As String = String.Empty
                Dim wbShipperKpp As String = String.Empty

                Nlogger.Debug("Разбираю информацию о поставщике из накладной")
                Dim wbVersion As Integer = 1
                If wbAddr.ToLower.Contains("waybill/") Then
                    For Each wbShipperOrg As Xml.XmlNode In wbXml.GetElementsByTagName("wb:Shipper")(0).ChildNodes
                        Select Case wbShipperOrg.Name.ToLower
                            Case "oref:fullname"
                                wbSupplier = wbShipperOrg.InnerText
                            Case "oref:inn"
                                wbShipperInn = wbShipperOrg.InnerText
                            Case "oref:kpp"
                                wbShipperKpp = wbShipperOrg.InnerText
                        End Select
                    Next
                    wbVersion = 1
                ElseIf wbAddr.ToLower.Contains("waybill_v2") Then
                    ' For version 2 the shipper fields also sit one level below a wrapper element,
                    ' so the wrapper's children are read, with both oref: and oref2: names
                    ' accepted. wbVersion keeps its initial 1 when neither address test matches.
                    Dim wbShipper As Xml.XmlNodeList = wbXml.GetElementsByTagName("wb:Shipper")
                    If wbShipper.Count = 0 Then wbShipper = wbXml.GetElementsByTagName("wb2:Shipper")
                    For Each wbShipperOrg As Xml.XmlNode In wbShipper(0).ChildNodes(0).ChildNodes
                        Select Case wbShipperOrg.Name.ToLower
                            Case "oref:fullname", "oref2:fullname"
                                wbSupplier = wbShipperOrg.InnerText
                            Case "oref:inn", "oref2:inn"
                                wbShipperInn = wbShipperOrg.InnerText
                            Case "oref:kpp", "oref2:kpp"
                                wbShipperKpp = wbShipperOrg.InnerText
                        End Select

                    Next
                    wbVersion = 2
                End If
                Nlogger.Debug("waybill version: " & wbVersion)
                Nlogger.Debug("wbDate: " & wbDateValue & "\wbNumber: " & wbNumberStr & "\wbId: " & wbIdentityStr & "\wbShipperInn:" _
                              & wbShipperInn & "\wbShipperKPP:" & wbShipperKpp)

                Dim wbFbStr As String = String.Empty
                Dim wbFbPath As String = String.Empty
                Nlogger.Debug("Ищу справку Б\2 для накладной")
                ' The waybill is paired with its certificate on the same five keys as
                ' setWaybillsForm2, by string equality in a DataTable filter. Only exactly one
                ' match yields a real regId and path; zero or several matches store explanatory
                ' text in wbFbStr and leave the path empty.
                Dim selectResult = fbTable.Select("wbDate='" & wbDateValue.ToString & "' and wbNumber='" & wbNumberStr & "' and wbId='" & wbIdentityStr & "' and wbShipperINN ='" & wbShipperInn & "' and wbShipperKPP='" & wbShipperKpp & "'")
                Select Case selectResult.Count
                    Case 0
                        Nlogger.Debug("Справка Б для накладной не найдена")
                        wbFbStr = "не найдена справка Б"
                    Case 1
                        Nlogger.Debug("Найдена справка Б для накладной")
                        wbFbStr = selectResult(0)("regId").ToString
                        wbFbPath = selectResult(0)("regPath").ToString
                    Case Else
                        Nlogger.Debug("Найдено более одной справки Б для накладной")
                        wbFbStr = "найдено более одной спавки Б"
                End Select

                ' Totals for the list row: the number of positions, the sum of quantities, and the
                ' sum of quantity × price. For example, positions of 6 at 100.50 and 2 at 300 give
                ' 2 positions, count 8 and summ 603 + 600 = 1203. A position without a price adds
                ' its quantity to count but nothing to summ.
                Dim wbSummPosition As Integer = 0
                Dim wbSummCount As Decimal = 0
                Dim wbSummSumm As Decimal = 0

                Nlogger.Debug("Начинаю считать общую сумму для накладной")
                Dim wbContent = wbXml.GetElementsByTagName("wb:Content")
                If wbContent.Count = 0 Then wbContent = wbXml.GetElementsByTagName("wb2:Content")

                For Each contentPosition As Xml.XmlNode In wbContent.Item(0).ChildNodes
                    wbSummPosition += 1
                    Dim count As Decimal = 0
                    Dim price As Decimal = 0
                    For Each positionItem As Xml.XmlNode In contentPosition.ChildNodes

                        Select Case positionItem.Name.ToLower
                            Case "wb:quantity", "wb2:quantity"
                                count = Val(positionItem.InnerText)
                                wbSummCount += count
                            Case "wb:price", "wb2:price"
                                price = Val(positionItem.InnerText)
                        End Select
                    Next
                    wbSummSumm += count * price

                Next

                Nlogger.Debug("Проверяю, нет ли записи о данной накладной в базе")
                Dim waybillStatus As Integer = 0
                Dim waybillReplyId As String = String.Empty
                Dim waybillIsAccept As Integer = -1
                ' When no certificate was found, wbFbStr holds the explanatory text, so the query
                ' looks that text up in regBid. With no rows, selectResult.Count then picks
                ' between codes 1, 4 and 5.
                Dim wbInDb As DataTable = SQLSelect("SELECT replyId, is_Accepted FROM egaisTTN WHERE regBid='" & Replace(wbFbStr, "'", "''") & "'").Tables(0)
                'Обновляем внутренний статус документа
                Select Case wbInDb.Rows.Count
                    Case 0
                        Nlogger.Debug("Не найдено совпадений в базе по накладной")
                        If selectResult.Count = 1 Then
                            waybillStatus = 1
                        ElseIf selectResult.Count = 0 Then
                            waybillStatus = 4
                        Else
                            waybillStatus = 5
                        End If
                    Case 1
                        waybillStatus = 2
                        waybillReplyId = wbInDb.Rows(0)("replyId").ToString
                        ' waybillIsAccept keeps -1 unless a single database row exists. The Select
                        ' below compares it against the waybillActeptStatuses values; an unmatched
                        ' value leaves the text empty before tickets are appended.
                        waybillIsAccept = wbInDb.Rows(0)("is_Accepted")
                        Nlogger.Debug("Найдена одна запись о накладной с replyId:" & waybillReplyId)
                    Case Else
                        Nlogger.Debug("Найдено более одной записи о накладной в базе с regId " & wbFbStr)
                        waybillStatus = 3
                End Select
                Dim waybillStatusText As String = String.Empty
                Nlogger.Debug("Разбираю статусы накладной с regId " & wbFbStr)
                Select Case waybillStatus
                    Case 0
                        Nlogger.Debug("Ошибка получения статуса накладной")
                        waybillStatusText = "Ошибка получения статуса"
                    Case 1
                        Nlogger.Debug("Статус накладной: новая")
                        waybillStatusText = "Новая накладная"
                    Case 2
                        Nlogger.Debug("Проверяю внутренний статус накладной из базы")
                        Select Case waybillIsAccept
                            Case entity.egais.waybillActeptStatuses.unknown
                                Nlogger.Debug("Ошибка определения статуса")
                                waybillStatusText = "Ошибка получения внутреннего статуса накладной"
                            Case entity.egais.waybillActeptStatuses.reject
                                Nlogger.Debug("Накладная была отклонена")
                                waybillStatusText = "Накладная была отклонена вами"
                            Case entity.egais.waybillActeptStatuses.accept
                                Nlogger.Debug("Накладная была принята в базу")
                                waybillStatusText = "Накладная была подтверждена вами"
                            Case entity.egais.waybillActeptStatuses.sendedAct
                                Nlogger.Debug("Для накладной был отправлен акт расхождений")
                                waybillStatusText = "Для накладной был отправлен акт расхождений"
                        End Select

                        Nlogger.Debug("Разбираю тикеты для накланой")
                        ' Same ticket lookup as in setWaybillsStatus, on the replyId read from the
                        ' database, but each ticket is parsed here by tag name instead of being
                        ' deserialised.
                        Dim ticketsForWaybill As XmlNodeList = xml.SelectNodes("/A/url[@replyId='" & waybillReplyId & "']")
                        If ticketsForWaybill.Count = 0 Then
                            Nlogger.Debug("Тикетов для накладной нет")
                            waybillStatusText &= vbNewLine & "Акт отправлен, ответа нет"
                        Else
                            Nlogger.Debug("Для накладной обнаружено " & ticketsForWaybill.Count & " тикетов")
                            waybillStatusText &= vbNewLine & "Найдено тикетов: " & ticketsForWaybill.Count

                            For Each ticket As XmlNode In ticketsForWaybill
                                Dim ticketAddress As String = ticket.InnerText
                                Nlogger.Debug("Запрашиваю тикет по адресу: " & ticketAddress)
                                Debug.WriteLine("ticket adress: " & ticketAddress)
                                Dim answerTicket As egais.answerFromUtm = getCmd(ticketAddress, True)
                                If Not answerTicket.result Then
                                    Nlogger.Debug("Ошибка при получении данных из УТМ о тикете")
                                    waybillStatusText &= vbNewLine & "Не удалось получить данные из тикета"
                                    Continue For
                                End If
                                Nlogger.Debug("Содержимое тикета: " & answerTicket.answer)
                                Dim xmlTicket As String = answerTicket.answer
                                Dim ticketXml As New Xml.XmlDocument With {.InnerXml = xmlTicket}
                                Nlogger.Debug("Разбираю тикет")
                                Dim ticketDocType As String = ticketXml.GetElementsByTagName("tc:DocType").Item(0).InnerText.ToLower
                                Nlogger.Debug("Тип документа в тикете: " & ticketDocType)
                                Select Case ticketDocType
                                    Case "waybillact", "waybillact_v2"
                                        Dim ticketConclusion As String = "ОШИБКА"
                                        ' An act ticket's conclusion is shown as a Russian word
                                        ' for "accepted" or "rejected". Any other text leaves the
                                        ' default error word, which is what the user sees when
                                        ' EGAIS sends an unexpected value.
                                        Select Case ticketXml.GetElementsByTagName("tc:Conclusion").Item(0).InnerText.ToLower
                                            Case "accepted"
                                                ticketConclusion = "принят"
                                            Case "rejected"
                                                ticketConclusion = "отклонен"
                                        End Select

                                        Dim ticketComment As String = ticketXml.GetElementsByTagName("tc:Comments").Item(0).InnerText
                                        Nlogger.Debug("Результа тикета: " & ticketConclusion & "\ комментарий тикета: " & ticketComment)

                                        waybillStatusText &= vbNewLine & "Отправленный акт " & ticketConclusion & " в ЕГАИС (" & ticketComment & ")"
                                    Case "waybill", "waybill_v2"
                                        Dim ticketConclusion As String = "ОШИБКА"
                                        ' Index 1 is used because the tag name occurs twice:
                                        ' GetElementsByTagName returns descendants in document
                                        ' order, so item 0 is the outer OperationResult element
                                        ' and item 1 is the nested element that holds the result
                                        ' value.
                                        Select Case ticketXml.GetElementsByTagName("tc:OperationResult").Item(1).InnerText.ToLower
                                            Case "accepted"
                                                ticketConclusion = "принят"
                                            Case "rejected"
                                                ticketConclusion = "отклонен"
                                        End Select

                                        Dim ticketComment As String = ticketXml.GetElementsByTagName("tc:OperationComment").Item(0).InnerText
                                        Nlogger.Debug("Результа тикета: " & ticketConclusion & "\ комментарий тикета: " & ticketComment)

                                        waybillStatusText &= vbNewLine & "Отправленный акт " & ticketConclusion & " поставщиком (" & ticketComment & ")"
                                    Case Else
                                        ' An unknown ticket type is appended without a leading
                                        ' newline, so its text joins the end of the previous
                                        ' status line.
                                        waybillStatusText &= "неизвестный тип тикета:" & ticketDocType
                                        Nlogger.Debug("Неизвестный тип документа в тикете")
                                End Select

                            Next

                        End If
                    Case 3
                        Nlogger.Debug("В базе более одной записи о накладной")
                        waybillStatusText = "Обнаружено больше 1 акта для накладной"

                    Case 4
                        Nlogger.Debug("Не найдена справка Б\2 для данной накладной")
                        waybillStatusText = "Не найдена справка Б\2 для данной накладной"

                    Case 5
                        Nlogger.Debug("Найдено " & selectResult.Count & " справок Б\2 для данной накладной")
                        waybillStatusText = "Найдено " & selectResult.Count & " справок Б\2 для данной накладной"
                    Case Else
                        Nlogger.Debug("Статус накладной не определен, код: " & waybillStatus)
                        waybillStatusText = "Статус не определен, код: " & waybillStatus
                End Select
                Nlogger.Debug("Добавляю строку в список накладных")
                ' Values are passed in the order of wbCols, so this call must change together with
                ' that array. The supplier cell combines INN, KPP and the full name in one string.
                waybillTable.Rows.Add(wbAddr, wbFbPath, wbFbStr, wbDateValue, wbNumberStr, "ИНН:  " & wbShipperInn & "\КПП: " & wbShipperKpp & vbNewLine & wbSupplier,
                                      wbSummPosition, wbSummCount, wbSummSumm, waybillStatus, waybillStatusText, wbVersion)

            Next

            Return waybillTable
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения накладных ЕГАИС", ex, True)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Asks EGAIS to resend a waybill, using a template file with the placeholders #FSRAR_ID# and
    ''' #REG_ID#. The regId is sent with a "TTN-" prefix, so 0012345 becomes TTN-0012345. It returns
    ''' True once UTM accepts the upload; the reply body is only logged.
    ''' </summary>
    Public Shared Function loadOldWaybill(regId As String) As Boolean
        Try
            Dim templatePath As String = Paths.AppDataPath & "\Egais\templates\QueryResendDoc.xml"
            If Not IO.File.Exists(templatePath) Then
                MessageBox.Show("Не найден шаблон для запроса старой накладной. Обратитесь в службу поддержки для получения шаблона.", "Загрузка старой накладной из ЕГАИС.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error("Не найден шаблон  по пути:" & templatePath)
                Return False
            End If

            Dim fileText As String = IO.File.ReadAllText(templatePath)

            fileText = Replace(fileText, "#FSRAR_ID#", CyvaZa.main.egais.fsrar_id)
            fileText = Replace(fileText, "#REG_ID#", "TTN-" & regId)
            Nlogger.Debug("Готовим файл акта для отправки в УТМ")
            Dim savePath As String = Paths.AppDataPath & "\egais\to_send\QueryResendDoc.xml"
            ' Encoding.UTF8 writes a byte order mark. sendFileCmd then reads the file, which drops
            ' the mark, and rewrites it without one before uploading.
            IO.File.WriteAllText(savePath, fileText, System.Text.Encoding.UTF8)

            Nlogger.Debug("Отправляем акт в УТМ")
            Dim answer As egais.answerFromUtm = sendFileCmd("/opt/in/QueryResendDoc", savePath)
            Nlogger.Debug("Получен ответ от УТМ: " & answer.answer)

            If Not answer.result Then
                Dim msg As String = "Не удалось отправить акт в ЕГАИС, возможно, УТМ не запущен."
                MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error(msg)
                Return False
            End If

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки старой накладной", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends a stock query. registry 1 selects QueryRests, for the warehouse register; any other
    ''' value selects QueryRestsShop_v2, for the shop register, even though the log message is
    ''' chosen only for 1 and 2. On success, the replyId from UTM is written to egaisActionsJournal
    ''' so that the answer can be matched later.
    ''' </summary>
    Public Shared Function getStock(registry As Integer) As Boolean
        Try
            Select Case registry
                Case 1
                    Nlogger.Debug("Запрашиваю остатки из ЕГАИС для склада")
                Case 2
                    Nlogger.Debug("Запрашиваю остатки из ЕГАИС для торгового зала")
            End Select

            ' The request document is built inline, not serialised. Only the FSRAR_ID and the
            ' element for the chosen query type change between calls.
            Dim fileText As String = "<?xml version=""1.0"" encoding=""UTF-8""?><ns:Documents Version=""1.0"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:ns=""http://fsrar.ru/WEGAIS/WB_DOC_SINGLE_01"" xmlns:qp=""http://fsrar.ru/WEGAIS/QueryParameters""><ns:Owner><ns:FSRAR_ID>" & CyvaZa.main.egais.fsrar_id & "</ns:FSRAR_ID></ns:Owner><ns:Document>" & _
                If(registry = 1, "<ns:QueryRests></ns:QueryRests>", "<ns:QueryRestsShop_v2></ns:QueryRestsShop_v2>") & "</ns:Document></ns:Documents>"

            Nlogger.Debug("Готовим файл запроса для отправки в УТМ")
            Dim fileName As String = If(registry = 1, "QueryParameters.xml", "QueryRestsShop.xml")
            Dim savePath As String = Paths.AppDataPath & "\egais\to_send\" & fileName
            IO.File.WriteAllText(savePath, fileText, System.Text.Encoding.UTF8)

            Nlogger.Debug("Отправляем запрос в УТМ")
            Dim answer As egais.answerFromUtm = sendFileCmd("/opt/in/" & If(registry = 1, "QueryRests", "QueryRestsShop_v2"), savePath)
            Nlogger.Debug("Получен ответ от УТМ: " & answer.answer)

            If Not answer.result Then
                Dim msg As String = "Не удалось отправить акт в ЕГАИС, возможно, УТМ не запущен."
                MessageBox.Show(msg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error(msg)
                Return False
            End If
            showNotification("Запрос отправлен", "Запрос отправлен в ЕГАИС", 10, False)
            Nlogger.Debug("Разбираю ответ от УТМ")
            Dim xml As New Xml.XmlDocument With {.InnerXml = answer.answer}
            Dim replyId As String
            Nlogger.Debug("Получаю РеплиИд из ответа")
            ' Reads the replyId the same way as sendWaybillAct: the text of the first url element
            ' in UTM's acknowledgement. An acknowledgement without one makes Item(0) return
            ' Nothing, and the Catch then returns False.
            replyId = xml.GetElementsByTagName("url").Item(0).InnerText

            Nlogger.Debug("ReplyId: " & replyId)
            ' The action code is taken from egaisActions, giving 0 for registry 1 and 1 for any
            ' other registry value; the replyId is quoted with apostrophes doubled.
            SQLInsertUpdate("INSERT INTO egaisActionsJournal (date_time, action, replyId) VALUES (" & _
                            dateSQL(Now) & ", " & If(registry = 1, egaisActions.requestStockInReg1, egaisActions.requestStockInReg2) & ", '" & Replace(replyId, "'", "''") & "')", True)
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при запросе остатков из ЕГАИС", ex, True)
            Return False
        End Try
    End Function
    Public Shared Function moveTo2registry(goods As DataTable) As Boolean
        Try
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при перемещении АП на второй регистр", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds and shows the alcohol sales journal for a chosen period, which defaults to the last
    ''' month. The period is widened to whole days, and the same derived query feeds four report
    ''' tables: goods, dates, codes and names.
    ''' </summary>
    Public Shared Sub printAcoholJournal()
        Try

            Dim dateFrom As Date = Now.AddMonths(-1)
            Dim dateTo As Date = Now
            frm_selectPeriod._show(dateFrom, dateTo)

            ' Formatting with "dd.MM.yyyy" and parsing back with CDate assumes the current culture
            ' reads day first. The bounds become the start of the first day and 23:59:59 of the
            ' last day; the queries then use < dateTo + 1 second, which is the next midnight.
            dateFrom = CDate(dateFrom.ToString("dd.MM.yyyy 0:00:00"))
            dateTo = CDate(dateTo.ToString("dd.MM.yyyy 23:59:59"))

            ' The derived table unions two sources. Sales count net of returns, limited to
            ' categories with goods_type 4 or 6 and to rows whose net count is above 0: a sale of
            ' 3 with 1 returned counts 2, and a fully returned sale is dropped. Each opened-pack
            ' item counts as 1. strftime turns the timestamp into a day string, so all grouping
            ' below is per calendar day.
            Dim selectTable As String = "(SELECT strftime('%d.%m.%Y', s.date_time) as 'dateTime', g.id as id, si.comment as barcode, g.name, ag.code, ag.size, (si.count-swr.returnCount) as count  FROM sales as s, sale_items as si, goods as g, alcohol_goods as ag, goodsCategories as gc, sales_with_returns as swr WHERE " & _
                               "swr.id=si.id and " & _
                                "si.good_id=g.id and g.id=ag.good_id and si.sale_id=s.id and s.is_deleted=0 and si.is_deleted=0 and " & _
                                "g.group_id=gc.id and (gc.goods_type=4 OR gc.goods_type=6) and " & _
                                "s.date_time>=" & dateSQL(dateFrom) & " and s.date_time<" & dateSQL(dateTo.AddSeconds(1)) & " and (si.count-swr.returnCount)>0 " & _
                           "UNION all " & _
                           "SELECT strftime('%d.%m.%Y', op.date_time) as 'dateTime', opi.good_id as id, opi.alcBarcode as barcode, g.name, ag.code, ag.size, (1) as count FROM egais_openPack as op, egais_openPack_items as opi, goods as g, alcohol_goods as ag WHERE opi.good_id=g.id and g.id=ag.good_id and op.id=opi.open_id and op.date_time>=" & dateSQL(dateFrom) & " and op.date_time<" & dateSQL(dateTo.AddSeconds(1)) & ")"

            ' total() sums count per group and returns a floating-point value, 0.0 for an empty
            ' group. The table names set here and the names passed to RegisterData must match the
            ' data sources in the .frx template.
            Dim goods As DataTable = SQLSelect("SELECT dateTime, id, barcode, name, code, size, total(count) as  count FROM " & selectTable & "group by dateTime, barcode, name, code, size").Tables(0)
            goods.TableName = "goods"
            Dim dates As DataTable = SQLSelect("SELECT DISTINCT(dateTime) as 'dateTime' FROM " & selectTable).Tables(0)
            dates.TableName = "dates"

            Dim codes As DataTable = SQLSelect("SELECT dateTime,   code,  total(count) as count FROM " & selectTable & "GROUP by dateTime, code").Tables(0)
            codes.TableName = "codes"

            Dim names As DataTable = SQLSelect("SELECT dateTime,   name,  total(count) as count FROM " & selectTable & " group by dateTime, name").Tables(0)
            names.TableName = "names"

            ' When the template file is missing, only a message is shown and no report is built;
            ' the database queries above have already run by then.
            Dim reportPath As String = CyvaZa.FRpaths.alcJournal & "journal.frx"
            If Not IO.File.Exists(reportPath) Then
                MessageBox.Show("Не найден шаблон журнала продаж алкогольной продукции.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim environmentSettings As New FastReport.EnvironmentSettings
                'отображение кнопок в предпросмотре
                environmentSettings.PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
                'отображение в панели задач на экране
                environmentSettings.PreviewSettings.ShowInTaskbar = True
                Using report As New FastReport.Report

                With report
                    .Load(reportPath)
                    ' The registered data names and the parameters CompanyName, CompanyInfo and
                    ' pointName have to exist under the same names in journal.frx for the report
                    ' to bind them.
                    .RegisterData(goods, "goods")
                    .RegisterData(dates, "dates")
                    .RegisterData(codes, "codes")
                    .RegisterData(names, "names")
                    .SetParameterValue("CompanyName", CyvaZa.company.name)
                    .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                    .SetParameterValue("pointName", CyvaZa.company.pointName)
                    .Show()
                End With
                End Using
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при подготовке журнала продаж алкогольной продукции.", ex, True)
        End Try
    End Sub 'Печать журнала продаж алкогольной продукции

    Public Shared Function loadEgaisTemplates() As Boolean
        Try


            Return True
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка загрузки файлов шаблонов для ЕГАИС")
            Return False
        End Try
    End Function

End Class

End Namespace
