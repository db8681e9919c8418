' Localizes the Windows Forms interface from XML language files under Paths.AppDataPath\Lang, each
' named after CyvaZa.Regional.Lang, and falls back to built-in Russian text when no translation
' exists. A language file has a translate root with one element per form, named after the form.
' That element has a Title attribute and one child per named item. The root also holds dialogMsgs
' and interfaceStrs sections, keyed by the member names of the stringsForMsgs and strs enums.
' translateForm walks a live form's control tree and copies matching texts in, while getMsg and
' getStr read one keyed entry per call. creatLanguageFile walks form instances the same way to
' write a complete base file and a diff of the entries missing from the current language file.
Imports System.ComponentModel
Imports System.Xml
Imports System.IO

Namespace RenviZo
''' <summary>
''' All members are Shared and the class keeps no state between calls. Every method that reads a
''' language file opens it again on each call, so a changed file or a switched CyvaZa.Regional.Lang
''' takes effect on the next call without any cache to clear.
''' </summary>
Public Class locate

    Public Const progName As String = "TELLAVEL.Market"

#Region "Debug functions"
    ''' <summary>
    ''' Produces two XML documents from the designer text of the form instances it can create.
    ''' baseXmlDoc receives every entry, and xmlDoc receives only entries whose path is absent from
    ''' the existing language file. Each text passes through translateStrByAPI with langCode before
    ''' it is stored. langName chooses which existing file is compared; when empty, the file for
    ''' CyvaZa.Regional.Lang is used. The results overwrite diff_lang.xml and base_lang.xml (or
    ''' base_lang_&lt;code&gt;.xml) in Paths.AppDataPath, and a message box reports the end of the
    ''' run.
    ''' </summary>
    Shared Sub creatLanguageFile(Optional langCode As String = "", Optional langName As String = "")
        ' When CyvaZa.main.tandemPoint is set, whatever is typed into the input box replaces the
        ' langCode argument. Cancelling the box gives an empty string, which later leads to the
        ' base file being saved without a code suffix.
        If CyvaZa.main.tandemPoint Then
            langCode = InputBox("Введи код языка")
        End If
        ' baseXmlDoc gets the complete set of entries regardless of what the current file holds,
        ' so it can serve as a full template for a new language.
        Dim baseXmlDoc As New XmlDocument
        Dim baseTranslate As XmlElement = baseXmlDoc.CreateElement("translate")
        baseXmlDoc.AppendChild(baseTranslate)
        ' forms holds one fresh instance per form type; the text read later is whatever each
        ' instance's constructor has set up, not the state of any form already open.
        Dim forms As New List(Of Form)
        Dim t As Type
        ' The scan covers every type in the assembly that defines My.Forms.Main. Reading
        ' My.Forms.Main also creates that form's default instance if none exists yet.
        For Each t In My.Forms.Main.GetType.Assembly.GetTypes
            Try
                If Not IsNothing(t.BaseType) Then
                    ' Only types whose direct base type is System.Windows.Forms.Form pass this
                    ' test, compared by upper-cased full name. A form class deriving from another
                    ' form class has a different BaseType and is not instantiated.
                    If UCase(t.BaseType.ToString) = "SYSTEM.WINDOWS.FORMS.FORM" Then
                        forms.Add(CType(Activator.CreateInstance(t), Form))
                    End If
                End If
            Catch ex As Exception
                ' A type that cannot be created, for example one without a parameterless
                ' constructor or one whose constructor throws, is written to the debug output and
                ' left out, and the scan continues with the next type.
                Debug.WriteLine("Ошибка перевода формы: " & ex.ToString)
            End Try

        Next
        ' xmlDoc is the diff document: it receives form elements, messages and interface strings
        ' only when their path is missing from currXmlDoc, so an up-to-date language file yields
        ' an almost empty diff.
        Dim xmlDoc As New XmlDocument
        Dim translate As XmlElement = xmlDoc.CreateElement("translate")
        xmlDoc.AppendChild(translate)
        Dim fName As String
        ' Example: langName "German" opens Paths.AppDataPath\Lang\German.xml. With langName empty,
        ' the file name comes from the current CyvaZa.Regional.Lang value instead.
        If langName.Length = 0 Then
            fName = Paths.AppDataPath & "\Lang\" & CyvaZa.Regional.Lang & ".xml"
        Else
            fName = Paths.AppDataPath & "\Lang\" & langName & ".xml"
        End If
        ' A language with no file has no translations yet: it is compared with an empty document, so
        ' every entry goes into the diff.
        Dim currXmlDoc As New XmlDocument
        If File.Exists(fName) Then
            ' The file is opened read-only and loaded whole. currXmlDoc is used only for XPath
            ' existence checks below and is never written back.
            Dim fStrm As New FileStream(fName, FileMode.Open, FileAccess.Read)
            currXmlDoc.Load(fStrm)
        End If
        For Each f As Form In forms
            ' objects is the worklist for one form. Column 0 holds a control, menu item, tab page,
            ' status label or grid column. Column 1 is 0 until that entry's children have been
            ' appended and then becomes 1. The array covers indexes 0 to 500 (501 rows) and is
            ' rebuilt for each form; i is the count of filled rows.
            Dim objects(500, 1) As Object
            Dim i As Integer = 0
            ' The form's top-level controls seed the worklist with flag 0; everything nested below
            ' them is appended by the scan that follows.
            For Each ctrl As Control In f.Controls
                objects(i, 0) = ctrl
                objects(i, 1) = 0
                i += 1
            Next
1:          For snc As Integer = 0 To i - 1
                ' The scan runs from index 0 to the current end of the list. A VB For loop fixes
                ' its end value when it starts, so after a container appends children, GoTo 1
                ' restarts the loop with the new i. Entries flagged 1 are skipped, so each
                ' container is expanded once. Example: a form holding one GroupBox with two
                ' Buttons starts with i = 1. Expanding the GroupBox sets its flag, makes i = 3 and
                ' restarts. The Buttons add nothing, and the loop ends.
                If Not IsNothing(objects(snc, 0)) Then
                    If objects(snc, 1) = 0 Then
                        ' Plain containers contribute their Controls collection. TabPage is
                        ' included, so pages that a TabControl adds later get their own controls
                        ' expanded on a subsequent pass.
                        If TypeOf (objects(snc, 0)) Is GroupBox Or TypeOf (objects(snc, 0)) Is System.Windows.Forms.Panel Or TypeOf (objects(snc, 0)) Is TabPage Or TypeOf (objects(snc, 0)) Is SplitContainer Or TypeOf (objects(snc, 0)) Is TableLayoutPanel Then
                            If CType(objects(snc, 0), Control).Controls.Count > 0 Then
                                Dim iAdd As Integer = 0
                                For Each ctrl As Control In CType(objects(snc, 0), Control).Controls
                                    ' The flag is set inside the loop and so changes only when a
                                    ' child exists; the Count check above already ensures at least
                                    ' one.
                                    objects(snc, 1) = 1
                                    objects(i, 0) = ctrl
                                    objects(i, 1) = 0
                                    i += 1
                                    iAdd += 1
                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If
                        End If
                        ' The MenuStrip's top-level items are listed; each item's dropdown is
                        ' expanded later, when the scan reaches that item through the
                        ' ToolStripMenuItem branch.
                        If TypeOf (objects(snc, 0)) Is MenuStrip Then
                            Dim iAdd As Integer = 0
                            For Each mnu As ToolStripMenuItem In CType(objects(snc, 0), MenuStrip).Items
                                objects(snc, 1) = 1
                                objects(i, 0) = mnu
                                objects(i, 1) = 0
                                i += 1
                                iAdd += 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If

                        ' Only ToolStripMenuItem entries of a dropdown are listed, so separators
                        ' and other item kinds get no entry. Deeper submenus are reached because
                        ' every listed item passes through this same branch on a later pass.
                        If TypeOf (objects(snc, 0)) Is ToolStripMenuItem Then
                            If CType(objects(snc, 0), ToolStripMenuItem).DropDownItems.Count > 0 Then
                                Dim iAdd As Integer = 0
                                For Each mnu As Object In CType(objects(snc, 0), ToolStripMenuItem).DropDownItems
                                    If TypeOf (mnu) Is ToolStripMenuItem Then
                                        objects(snc, 1) = 1
                                        objects(i, 0) = mnu
                                        objects(i, 1) = 0
                                        i += 1
                                        iAdd += 1
                                    End If

                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If

                        End If

                        ' A ContextMenuStrip found in the worklist is expanded the same way as a
                        ' MenuStrip, listing its top-level items for later dropdown expansion.
                        If TypeOf (objects(snc, 0)) Is ContextMenuStrip Then
                            Dim iAdd As Integer = 0
                            For Each mnu As ToolStripMenuItem In CType(objects(snc, 0), ContextMenuStrip).Items
                                objects(snc, 1) = 1
                                objects(i, 0) = mnu
                                objects(i, 1) = 0
                                i += 1
                                iAdd += 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If

                        ' Each TabPage becomes an entry of its own: its Text is written as an
                        ' entry below, and its controls are appended by the container branch when
                        ' the page is reached.
                        If TypeOf (objects(snc, 0)) Is TabControl Then
                            If CType(objects(snc, 0), TabControl).TabPages.Count > 0 Then
                                Dim iAdd As Integer = 0
                                For Each tp As Object In CType(objects(snc, 0), TabControl).TabPages
                                    If TypeOf (tp) Is TabPage Then
                                        objects(snc, 1) = 1
                                        objects(i, 0) = tp
                                        objects(i, 1) = 0
                                        i += 1
                                        iAdd += 1
                                    End If
                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If
                        End If

                        ' Columns are listed so that their HeaderText can be written. The grid
                        ' itself is skipped when entries are written, so only the columns appear
                        ' in the file.
                        If TypeOf (objects(snc, 0)) Is DataGridView Then
                            If CType(objects(snc, 0), DataGridView).Columns.Count > 0 Then
                                Dim iAdd As Integer = 0
                                For Each dc As Object In CType(objects(snc, 0), DataGridView).Columns
                                    objects(snc, 1) = 1
                                    objects(i, 0) = dc
                                    objects(i, 1) = 0
                                    i += 1
                                    iAdd += 1
                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If

                        End If

                        ' From a StatusStrip only ToolStripStatusLabel items are listed; other
                        ' strip items produce no entries.
                        If TypeOf (objects(snc, 0)) Is StatusStrip Then
                            If CType(objects(snc, 0), StatusStrip).Items.Count > 0 Then
                                Dim iAdd As Integer = 0
                                For Each mnu As Object In CType(objects(snc, 0), StatusStrip).Items
                                    If TypeOf (mnu) Is ToolStripStatusLabel Then
                                        objects(snc, 1) = 1
                                        objects(i, 0) = mnu
                                        objects(i, 1) = 0
                                        i += 1
                                        iAdd += 1
                                    End If
                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If

                        End If
                    End If
                End If
            Next

            ' A form with an empty Name gets no element, because the element name is taken from
            ' f.Name and an empty element name is not allowed.
            If Not IsNothing(f) Then
                If f.Name.Length > 0 Then
                    ' The diff element for the form is created here but is attached to the diff
                    ' root only when at least one of its entries is missing from the current file.
                    Dim xFormTrElement As XmlElement = xmlDoc.CreateElement(f.Name)
                    xFormTrElement.SetAttribute("Title", translateStrByAPI(f.Text, langCode))

                    Dim baseFormTrElement As XmlElement = baseXmlDoc.CreateElement(f.Name)
                    ' The title is stored as a Title attribute rather than a child element,
                    ' matching the attribute that translateForm reads. An empty form text gives an
                    ' empty Title.
                    baseFormTrElement.SetAttribute("Title", translateStrByAPI(f.Text, langCode))
                    baseTranslate.AppendChild(baseFormTrElement)

                    ' Second pass over the finished worklist. Each entry with non-empty text and a
                    ' Name becomes one child element named after that Name. Menu items, status
                    ' labels, tab pages and ordinary controls supply their Text, while grid
                    ' columns supply their HeaderText. Entries with empty text are skipped.
                    For snc As Integer = 0 To i - 1
                        If Not IsNothing(objects(snc, 0)) Then
                            Dim tagName As String = String.Empty
                            Dim tagValue As String = String.Empty
                            If TypeOf (objects(snc, 0)) Is ToolStripMenuItem Then
                                If CType(objects(snc, 0), ToolStripMenuItem).Text.Length > 0 Then
                                    tagName = CType(objects(snc, 0), ToolStripMenuItem).Name
                                    tagValue = translateStrByAPI(CType(objects(snc, 0), ToolStripMenuItem).Text, langCode)
                                End If
                            ElseIf TypeOf (objects(snc, 0)) Is ToolStripStatusLabel Then
                                If CType(objects(snc, 0), ToolStripStatusLabel).Text.Length > 0 Then
                                    tagName = CType(objects(snc, 0), ToolStripStatusLabel).Name
                                    tagValue = translateStrByAPI(CType(objects(snc, 0), ToolStripStatusLabel).Text, langCode)
                                End If

                            ElseIf TypeOf (objects(snc, 0)) Is TabPage Then

                                If CType(objects(snc, 0), TabPage).Text.Length > 0 Then
                                    tagName = CType(objects(snc, 0), TabPage).Name

                                    tagValue = translateStrByAPI(CType(objects(snc, 0), TabPage).Text, langCode)
                                End If

                            ElseIf TypeOf (objects(snc, 0)) Is DataGridViewColumn Then
                                If CType(objects(snc, 0), DataGridViewColumn).HeaderText.Length > 0 Then
                                    tagName = CType(objects(snc, 0), DataGridViewColumn).Name
                                    tagValue = translateStrByAPI(CType(objects(snc, 0), DataGridViewColumn).HeaderText, langCode)
                                End If
                            Else
                                ' These control types produce no entry of their own. A
                                ' DataGridView's columns still produce entries, because they were
                                ' listed as separate worklist entries.
                                If TypeOf (objects(snc, 0)) Is DateTimePicker Or TypeOf (objects(snc, 0)) Is DataGridView Or TypeOf (objects(snc, 0)) Is ListView Or TypeOf (objects(snc, 0)) Is NumericUpDown Then
                                    Continue For
                                End If

                                ' The Nothing check avoids reading Length on a control whose Text
                                ' is Nothing.
                                If Not IsNothing(CType(objects(snc, 0), Control).Text) Then
                                    If CType(objects(snc, 0), Control).Text.Length > 0 Then
                                        tagName = CType(objects(snc, 0), Control).Name
                                        tagValue = translateStrByAPI(CType(objects(snc, 0), Control).Text, langCode)

                                    End If
                                End If

                            End If

                            ' tagName stays empty when the text was empty or the item has no Name.
                            ' In either case nothing is written for that item.
                            If tagName.Length > 0 Then
                                ' tagName must be a valid XML element name, because CreateElement
                                ' throws for anything else; control names made of letters, digits
                                ' and underscores qualify.
                                Dim tg As XmlElement = baseXmlDoc.CreateElement(tagName)
                                tg.InnerText = tagValue
                                baseFormTrElement.AppendChild(tg)

                                ' valueName is the form/control path. With translate/ in front it
                                ' becomes the XPath checked against the current file. Example: a
                                ' form frmSale with a button btnPay gives
                                ' translate/frmSale/btnPay.
                                Dim valueName As String = f.Name & "/" & tagName

                                If currXmlDoc.SelectSingleNode("translate/" & valueName) Is Nothing Then
                                    Debug.WriteLine(valueName)
                                    ' AppendChild on a node that is already in the tree moves it
                                    ' instead of copying it. Calling it for each missing entry
                                    ' therefore still leaves exactly one element for this form
                                    ' under the diff root.
                                    translate.AppendChild(xFormTrElement)
                                    ' The diff copy carries the same text as the base entry, so
                                    ' the diff file can be merged into the language file with its
                                    ' wording already filled in.
                                    Dim val As XmlElement = xmlDoc.CreateElement(tagName)
                                    val.InnerText = tagValue
                                    xFormTrElement.AppendChild(val)
                                End If
                            End If
                        End If

                    Next
                End If
            End If
        Next
        ' The dialogMsgs section is looked up and created under the base root when the lookup
        ' finds nothing. It then receives one element per stringsForMsgs member.
        Dim dialogMsgsNodes As XmlNodeList = baseXmlDoc.SelectNodes("dialogMsgs")
        Dim dialogMsgsNode As XmlNode
        If dialogMsgsNodes.Count = 0 Then
            dialogMsgsNode = baseXmlDoc.CreateElement("dialogMsgs")
            baseTranslate.AppendChild(dialogMsgsNode)
        Else
            dialogMsgsNode = dialogMsgsNodes(0)

        End If

        ' Enum values are iterated as Integer and passed back where a stringsForMsgs is expected.
        ' The element name is the member name from Enum.GetName, which is the same key that getMsg
        ' looks up through msg.ToString.
        For Each msg As Integer In [Enum].GetValues(GetType(stringsForMsgs))
            Dim msgName As String = [Enum].GetName(GetType(stringsForMsgs), msg)
            ' Source text comes from getDefaultMsg, so a member with no Case there is written with
            ' its own identifier as the text.
            Dim msgTranslate As String = translateStrByAPI(getDefaultMsg(msg), langCode)
            Dim tg As XmlElement = baseXmlDoc.CreateElement(msgName)
            tg.InnerText = msgTranslate
            dialogMsgsNode.AppendChild(tg)

            Dim valueName As String = "translate/dialogMsgs/" & msgName
            ' Only messages absent from the current file go into the diff. The diff's dialogMsgs
            ' section is created the first time one is needed and reused afterwards, so a diff
            ' with nothing missing has no such section.
            If currXmlDoc.SelectSingleNode(valueName) Is Nothing Then
                Dim xmlMsgNodes As XmlNodeList = translate.SelectNodes("dialogMsgs")
                Dim xmlMsgNode As XmlNode
                If xmlMsgNodes.Count = 0 Then
                    xmlMsgNode = xmlDoc.CreateElement("dialogMsgs")
                    translate.AppendChild(xmlMsgNode)
                Else
                    xmlMsgNode = xmlMsgNodes(0)
                End If
                Debug.WriteLine(valueName)

                Dim xml As XmlElement = xmlDoc.CreateElement(msgName)
                xml.InnerText = msgTranslate
                xmlMsgNode.AppendChild(xml)
            End If
        Next

        ' The interfaceStrs section follows the same find-or-create pattern as dialogMsgs, this
        ' time for the strs enum, with getDefaultInterfaceStr supplying the source text.
        Dim interfaceStrNodes As XmlNodeList = baseXmlDoc.SelectNodes("interfaceStrs")
        Dim interfaceStrNode As XmlNode
        If interfaceStrNodes.Count = 0 Then
            interfaceStrNode = baseXmlDoc.CreateElement("interfaceStrs")
            baseTranslate.AppendChild(interfaceStrNode)
        Else
            interfaceStrNode = interfaceStrNodes(0)

        End If

        For Each msg As Integer In [Enum].GetValues(GetType(strs))
            ' The element name is the strs member name, which getStr later looks up under
            ' translate/interfaceStrs.
            Dim msgName As String = [Enum].GetName(GetType(strs), msg)
            Dim msgTranslate As String = translateStrByAPI(getDefaultInterfaceStr(msg), langCode)
            Dim tg As XmlElement = baseXmlDoc.CreateElement(msgName)
            tg.InnerText = msgTranslate
            interfaceStrNode.AppendChild(tg)

            Dim valueName As String = "translate/interfaceStrs/" & msgName
            ' As with messages, only keys missing from the current file reach the diff, under an
            ' interfaceStrs section created when the first missing key appears.
            If currXmlDoc.SelectSingleNode(valueName) Is Nothing Then
                Dim xmlMsgNodes As XmlNodeList = translate.SelectNodes("interfaceStrs")
                Dim xmlMsgNode As XmlNode
                If xmlMsgNodes.Count = 0 Then
                    xmlMsgNode = xmlDoc.CreateElement("interfaceStrs")
                    translate.AppendChild(xmlMsgNode)
                Else
                    xmlMsgNode = xmlMsgNodes(0)
                End If
                Debug.WriteLine(valueName)

                Dim xml As XmlElement = xmlDoc.CreateElement(msgName)
                xml.InnerText = msgTranslate
                xmlMsgNode.AppendChild(xml)
            End If
        Next

        Nlogger.Debug("Закончен цикл")
        ' Both files are written into Paths.AppDataPath and replace any earlier ones. Example:
        ' langCode "en" writes base_lang_en.xml, an empty langCode writes base_lang.xml, and the
        ' diff always goes to diff_lang.xml.
        xmlDoc.Save(Paths.AppDataPath & "\diff_lang.xml")
        baseXmlDoc.Save(Paths.AppDataPath & "\base_lang" & If(langCode.Length > 0, "_" & langCode, "") & ".xml")
        MsgBox("Генерация файла локализации закончена")
    End Sub
#End Region

    ''' <summary>
    ''' Applies the current language to a live form. It sets the icon, then the title, then the text
    ''' of each named item found in the form's element of the language file. Objects passed in
    ''' noTranslateObjects are compared by reference and keep their text. Apart from the icon,
    ''' nothing changes for русский or when the file is missing. Any failure during the walk is
    ''' logged, and texts set before it stay in place.
    ''' </summary>
    Shared Sub translateForm(iForm As Form, ParamArray noTranslateObjects() As Object)
        Try
            ' The icon has its own handler, so a failure there never blocks translation. The icon
            ' is set even when translation is skipped afterwards.
            Try
                If Main.demonstrationVersion Then
                    iForm.Icon = SystemIcons.Application
                Else
                    iForm.Icon = My.Resources.TELLAVEL_icon50
                End If
            Catch ex As Exception
            End Try
            ' ToLower makes the check case-insensitive, so "Русский" also ends the method here
            ' with the designer text left unchanged.
            If CyvaZa.Regional.Lang.ToLower = "русский" Then Exit Sub
            ' получаем весь текст для перевода из нужного файла:
            Dim directoryPath As String = Paths.AppDataPath & "\Lang"
            ' Creating the Lang directory is harmless when nothing is translated: an empty
            ' directory leads straight to the early exit below.
            If Not System.IO.Directory.Exists(directoryPath) Then System.IO.Directory.CreateDirectory(directoryPath)

            Dim fName As String = directoryPath & "\" & CyvaZa.Regional.Lang & ".xml"
            Dim fStrm As IO.FileStream

            If Not File.Exists(fName) Then
                Exit Sub
            End If

            ' The worklist uses the same layout as in creatLanguageFile, with column 1 marking
            ' whether an entry's children were appended. iAdd is shared by all branches below and
            ' reset at the start of each one.
            Dim objects(500, 1) As Object
            Dim i As Integer = 0
            Dim iAdd As Integer = 0
            fStrm = New IO.FileStream(fName, FileMode.Open, FileAccess.Read)
            Dim currXmlDoc As New XmlDocument
            currXmlDoc.Load(fStrm)

            ' Only the first element named after the form is used. GetElementsByTagName searches
            ' the whole document in order, not just the root's children.
            Dim formTranslateNodes As XmlNodeList = currXmlDoc.GetElementsByTagName(iForm.Name)
            ' A missing form element or a missing Title attribute throws here. The exception is
            ' ignored, so the designer title stays, and an empty Title keeps it as well.
            Try
                Dim frmTitle As String = formTranslateNodes(0).Attributes("Title").Value
                Nlogger.Debug(frmTitle)
                If frmTitle.Length > 0 Then
                    iForm.Text = frmTitle
                End If
            Catch ex As Exception

            End Try
            ' Top-level controls are translated as they are added to the worklist. An excluded
            ' control is still listed but keeps its text.
            For Each ctrl As Control In iForm.Controls
                objects(i, 0) = ctrl
                objects(i, 1) = 0
                i += 1
                Dim continueObjectIsNotTranslate As Boolean = False
                If Not IsNothing(noTranslateObjects) Then
                    For Each un As Object In noTranslateObjects
                        If ctrl Is un Then
                            continueObjectIsNotTranslate = True
                        End If
                    Next
                End If
                If continueObjectIsNotTranslate Then
                    Continue For
                End If
                ' Every child of the form element is compared by name with the control. The loop
                ' does not stop at a match, so when two children share a name the later one wins.
                For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                    Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                    Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                    If ctrl.Name = tagName Then
                        ctrl.Text = tagValue
                    End If
                Next
            Next
1:          For snc As Integer = 0 To i - 1
                ' Excluded objects are skipped before expansion. Controls inside an excluded
                ' container are therefore never listed, and so never translated.
                Dim continueObjectIsNotTranslate As Boolean = False
                If Not IsNothing(noTranslateObjects) Then
                    For Each un As Object In noTranslateObjects
                        If objects(snc, 0) Is un Then
                            continueObjectIsNotTranslate = True
                        End If
                    Next
                End If
                If continueObjectIsNotTranslate Then
                    Continue For
                End If
                ' The restart scheme is the same as in creatLanguageFile. After any expansion,
                ' GoTo 1 rescans from index 0 up to the new bound, and entries flagged 1 are
                ' passed over.
                If Not IsNothing(objects(snc, 0)) Then
                    If objects(snc, 1) = 0 Then
                        ' Children of containers are translated as they are appended. A container
                        ' without children adds nothing and leaves iAdd at 0, so no restart
                        ' follows.
                        If TypeOf (objects(snc, 0)) Is GroupBox Or TypeOf (objects(snc, 0)) Is System.Windows.Forms.Panel Or TypeOf (objects(snc, 0)) Is TabPage Or TypeOf (objects(snc, 0)) Is SplitContainer Or TypeOf (objects(snc, 0)) Is TableLayoutPanel Then
                            iAdd = 0
                            For Each ctrl As Control In CType(objects(snc, 0), Control).Controls
                                objects(snc, 1) = 1
                                objects(i, 0) = ctrl
                                objects(i, 1) = 0
                                i += 1
                                Dim continueObjectIsNotTranslateN As Boolean = False
                                If Not IsNothing(noTranslateObjects) Then
                                    For Each un As Object In noTranslateObjects
                                        If ctrl Is un Then
                                            continueObjectIsNotTranslateN = True
                                        End If
                                    Next
                                End If
                                ' An excluded child is listed but skips the iAdd increment. If
                                ' every child is excluded and no restart follows, that entry is
                                ' still never expanded, because the check at the top of the scan
                                ' skips it.
                                If continueObjectIsNotTranslateN Then
                                    Continue For
                                End If
                                For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                    Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                    Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                    If ctrl.Name = tagName Then
                                        ctrl.Text = tagValue
                                    End If
                                Next
                                iAdd = iAdd + 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If
                        ' Top-level menu items get their text as they are listed. Their dropdowns
                        ' are expanded once each item is reached later through the
                        ' ToolStripMenuItem branch.
                        If TypeOf (objects(snc, 0)) Is MenuStrip Then
                            iAdd = 0
                            For Each mnu As ToolStripMenuItem In CType(objects(snc, 0), MenuStrip).Items
                                objects(snc, 1) = 1
                                objects(i, 0) = mnu
                                objects(i, 1) = 0
                                i += 1
                                For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                    Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                    Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                    If mnu.Name = tagName Then
                                        mnu.Text = tagValue
                                    End If
                                Next
                                iAdd = iAdd + 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If

                        ' A ContextMenuStrip in the worklist is handled exactly like a MenuStrip:
                        ' its items are translated immediately and listed for dropdown expansion.
                        If TypeOf (objects(snc, 0)) Is ContextMenuStrip Then
                            iAdd = 0
                            For Each mnu As ToolStripMenuItem In CType(objects(snc, 0), ContextMenuStrip).Items
                                objects(snc, 1) = 1
                                objects(i, 0) = mnu
                                objects(i, 1) = 0
                                i += 1
                                For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                    Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                    Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                    If mnu.Name = tagName Then
                                        mnu.Text = tagValue
                                    End If
                                Next
                                iAdd = iAdd + 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If

                        ' Tab pages take their Text from the file here. Being listed, they then
                        ' pass through the container branch, which translates the controls on each
                        ' page.
                        If TypeOf (objects(snc, 0)) Is TabControl Then
                            iAdd = 0
                            For Each tp As TabPage In CType(objects(snc, 0), TabControl).TabPages
                                objects(snc, 1) = 1
                                objects(i, 0) = tp
                                objects(i, 1) = 0
                                i += 1
                                For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                    Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                    Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                    If tp.Name = tagName Then
                                        tp.Text = tagValue
                                    End If
                                Next
                                iAdd = iAdd + 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If

                        ' Dropdown entries that are ToolStripMenuItem are listed, checked against
                        ' the exclusion list and translated; other item kinds stay untouched.
                        ' Deeper submenus are reached because each listed item goes through this
                        ' branch again.
                        If TypeOf (objects(snc, 0)) Is ToolStripMenuItem Then
                            If CType(objects(snc, 0), ToolStripMenuItem).DropDownItems.Count > 0 Then
                                iAdd = 0
                                For Each mnu As Object In CType(objects(snc, 0), ToolStripMenuItem).DropDownItems
                                    If TypeOf (mnu) Is ToolStripMenuItem Then
                                        Dim item As ToolStripMenuItem = CType(mnu, ToolStripMenuItem)
                                        objects(snc, 1) = 1
                                        objects(i, 0) = item
                                        objects(i, 1) = 0
                                        i += 1
                                        Dim continueObjectIsNotTranslateN As Boolean = False
                                        If Not IsNothing(noTranslateObjects) Then
                                            For Each un As Object In noTranslateObjects
                                                If item Is un Then
                                                    continueObjectIsNotTranslateN = True
                                                End If
                                            Next
                                        End If
                                        If continueObjectIsNotTranslateN Then
                                            Continue For
                                        End If
                                        For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                            Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                            Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                            If item.Name = tagName Then
                                                item.Text = tagValue
                                            End If
                                        Next
                                        iAdd = iAdd + 1
                                    End If

                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If

                        End If

                        ' Only ToolStripStatusLabel items are listed and translated; other status
                        ' strip items keep their text.
                        If TypeOf (objects(snc, 0)) Is StatusStrip Then
                            If CType(objects(snc, 0), StatusStrip).Items.Count > 0 Then
                                iAdd = 0
                                For Each mnu As Object In CType(objects(snc, 0), StatusStrip).Items
                                    If TypeOf (mnu) Is ToolStripStatusLabel Then
                                        Dim item As ToolStripStatusLabel = CType(mnu, ToolStripStatusLabel)
                                        objects(snc, 1) = 1
                                        objects(i, 0) = item
                                        objects(i, 1) = 0
                                        i += 1
                                        Dim continueObjectIsNotTranslateN As Boolean = False
                                        If Not IsNothing(noTranslateObjects) Then
                                            For Each un As Object In noTranslateObjects
                                                If item Is un Then
                                                    continueObjectIsNotTranslateN = True
                                                End If
                                            Next
                                        End If
                                        If continueObjectIsNotTranslateN Then
                                            Continue For
                                        End If
                                        For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                            Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                            Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                            If item.Name = tagName Then
                                                item.Text = tagValue
                                            End If
                                        Next
                                        iAdd = iAdd + 1
                                    End If
                                Next
                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If

                        End If

                        ' Columns are only listed here. Their headers are set when each column
                        ' entry reaches the DataGridViewColumn branch below.
                        If TypeOf (objects(snc, 0)) Is DataGridView Then
                            If CType(objects(snc, 0), DataGridView).Columns.Count > 0 Then
                                iAdd = 0
                                For Each dc As Object In CType(objects(snc, 0), DataGridView).Columns
                                    objects(snc, 1) = 1
                                    objects(i, 0) = dc
                                    objects(i, 1) = 0
                                    i += 1
                                    iAdd = iAdd + 1
                                Next

                                If iAdd > 0 Then
                                    GoTo 1
                                End If
                            End If

                        End If

                        ' A column is flagged before matching so that the restart below does not
                        ' handle it again. Matching uses the column's Name and sets HeaderText.
                        ' Here iAdd counts the children of the form element, so a restart follows
                        ' whenever that element has any children.
                        If TypeOf (objects(snc, 0)) Is DataGridViewColumn Then
                            Dim item As DataGridViewColumn = CType(objects(snc, 0), DataGridViewColumn)
                            objects(snc, 1) = 1
                            iAdd = 0
                            For j As Integer = 0 To formTranslateNodes(0).ChildNodes.Count - 1
                                Dim tagName As String = formTranslateNodes(0).ChildNodes(j).Name
                                Dim tagValue As String = formTranslateNodes(0).ChildNodes(j).InnerText
                                If item.Name = tagName Then
                                    item.HeaderText = tagValue
                                End If
                                iAdd = iAdd + 1
                            Next
                            If iAdd > 0 Then
                                GoTo 1
                            End If
                        End If

                    End If
                End If
            Next
            ' The stream is closed and disposed only on this path; the document reference is
            ' dropped before the forced collection.
            fStrm.Close()
            currXmlDoc = Nothing
            fStrm.Dispose()
            GC.Collect()
        Catch ex As Exception
            ' Any exception in the walk ends translation at that point and is logged. One example
            ' is a file with no element for this form, where formTranslateNodes(0) is Nothing.
            ' Texts already assigned stay as they are.
            Nlogger.Error(ex, "Ошибка перевода формы")
        End Try

    End Sub

    ''' <summary>
    ''' The result is the input text itself. The Catch also returns the input after logging, so
    ''' callers always receive a string.
    ''' </summary>
    Shared Function translateStrByAPI(strToTranslate As String, lang As String) As String
        Try
            translateStrByAPI = strToTranslate

        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при попытке перевода через API")
            Return strToTranslate
        End Try
    End Function

    ''' <summary>
    ''' The message text is resolved through getMsg, with file lookup and default fallback. The
    ''' title is shown as passed without translation, and the button the user pressed is returned.
    ''' </summary>
    Shared Function showTranslatedMsgBox(m As stringsForMsgs, title As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        Dim msg As String = locate.getMsg(m)
        Return MessageBox.Show(msg, title, buttons, icon)
    End Function

    ''' <summary>
    ''' Reads the current language file on every call and returns the text of dialogMsgs/&lt;member
    ''' name&gt;. getDefaultMsg supplies the text when the file is missing, when there is no
    ''' dialogMsgs section or no element for the member, when that element is empty, or when loading
    ''' throws. Placeholders such as {0} are left in the returned text.
    ''' </summary>
    Shared Function getMsg(msg As stringsForMsgs) As String
        Try
            ' получаем весь текст для перевода из нужного файла:
            Dim XmlDoc As New XmlDocument
            Dim fName As String = Paths.AppDataPath & "\Lang\" & CyvaZa.Regional.Lang & ".xml"
            Dim fStrm As IO.FileStream
            If Not File.Exists(fName) Then
                Return getDefaultMsg(msg)
            End If
            ' The file is read-only and closed right after loading, so no handle stays open once
            ' the document is in memory.
            fStrm = New IO.FileStream(fName, FileMode.Open, FileAccess.Read)
            XmlDoc.Load(fStrm)
            fStrm.Close()
            ' If the root element is not translate, translateRoot is Nothing. The exception from the next
            ' line is caught and the default is returned.
            Dim translateRoot As XmlNode = XmlDoc.SelectSingleNode("translate")
            Dim dialogMsgs As XmlNode = translateRoot.SelectSingleNode("dialogMsgs")
            If IsNothing(dialogMsgs) Then
                Return getDefaultMsg(msg)
            End If
            ' msg.ToString gives the member name, which is also the element name creatLanguageFile
            ' writes. Renaming a member makes existing files miss the entry and fall back to the
            ' default.
            Dim msgNode As XmlNode = dialogMsgs.SelectSingleNode(msg.ToString)
            If IsNothing(msgNode) Then
                Return getDefaultMsg(msg)
            End If
            Dim msgText As String = msgNode.InnerText
            ' An element that exists but is empty counts as untranslated, so a file can list keys
            ' without text and still show the Russian default.
            If msgText.Length = 0 Then
                Return getDefaultMsg(msg)
            Else
                Return msgText
            End If
        Catch ex As Exception
            Nlogger.Error(ex)
            Return getDefaultMsg(msg)
        End Try
    End Function

    ''' <summary>
    ''' Performs the same lookup as getMsg, but in the interfaceStrs section and with
    ''' getDefaultInterfaceStr as the fallback. A missing file, section or element, empty text, or
    ''' any exception all lead to the default.
    ''' </summary>
    Shared Function getStr(msg As strs) As String
        Try
            ' получаем весь текст для перевода из нужного файла:
            Dim XmlDoc As New XmlDocument
            Dim fName As String = Paths.AppDataPath & "\Lang\" & CyvaZa.Regional.Lang & ".xml"
            Dim fStrm As IO.FileStream
            If Not File.Exists(fName) Then
                Return getDefaultInterfaceStr(msg)
            End If
            fStrm = New IO.FileStream(fName, FileMode.Open, FileAccess.Read)
            XmlDoc.Load(fStrm)
            fStrm.Close()
            ' A document whose root is not translate leaves translateRoot as Nothing. The call on
            ' the next line then throws, and the Catch below returns the default.
            Dim translateRoot As XmlNode = XmlDoc.SelectSingleNode("translate")
            Dim interfaceStrs As XmlNode = translateRoot.SelectSingleNode("interfaceStrs")
            If IsNothing(interfaceStrs) Then
                Return getDefaultInterfaceStr(msg)
            End If
            Dim msgNode As XmlNode = interfaceStrs.SelectSingleNode(msg.ToString)
            If IsNothing(msgNode) Then
                Return getDefaultInterfaceStr(msg)
            End If
            Dim msgText As String = msgNode.InnerText
            If msgText.Length = 0 Then
                Return getDefaultInterfaceStr(msg)
            Else
                Return msgText
            End If

        Catch ex As Exception
            Nlogger.Error(ex)
            ' The error is written both to Nlogger and to the debug output before the default is
            ' returned.
            Debug.WriteLine(ex.ToString)
            Return getDefaultInterfaceStr(msg)
        End Try
    End Function

#Region "Не переводимое"
    ''' <summary>
    ''' Keys for dialog messages. Each member name is the element name under translate/dialogMsgs in
    ''' a language file, and getDefaultMsg maps each member to its built-in Russian text. A new
    ''' member needs a matching Case there, or its identifier is shown as the message. getDefaultMsg
    ''' does not read the Description attribute on the first member.
    ''' </summary>
    Enum stringsForMsgs
        <Description("Вы действительно хотите отменить?")>
        действительноХотитеОтменить
        выУвереныЧтоХотитеУдалить0Записей
        вСпискеНетТоваров
        необходимоВыбратьХотябыОдинТовар
        для0ТоваровВКорзинеКоличествоБылоУменьшеноДоИмеющегосяВБазеТКБылоУказаноБолееЧемЕстьВНаличии
        корзинаТоваровНеПустаЗавершитеЛибоОтменитеПродажу
        введитеКомментарийКПродаже
        необходимоВыбратьИлиДобавитьКлиентаВБазу
        вПапкеСпрограммойОтсутствуютНеобходимыеФайлы
        времяНаКомпьютереНеСоответствуетДействительности
        дисконтнаяКартаСТакимШтрихКодомНеЗакреплена
        увереныЧтоХотитеОчиститьКорзину
        должнаБытьВыбранаОднаЗапись
        увереныЧтоХотитеЗакрытьВсеНесохраненныеДанныеБудутУтеряны
        выСобираетесьОткрытьНастройкиБазыДанных
        действиеНеВыполненоВыВвелиНеверныйПароль
        действиеНеВыполненоУВасНедостаточноПрав
        неВсеДанныеВведены
        выУспешноСнялиНаличныеИзКассы
        неверныйПарольПользователя
        данныйПользовательВыполнилВходНаДругомПК
        хотяБыОДинПользовательДолженВойти
        выДействительноХотитеУдалитьЗаписейОбИнвентаризации
        хотитеНачатьСначалаСписокБудетОчищен
        выбраннаяИнвентаризацияУжеЗавершенаНельзяПродолжить
        необходимоВыбратьХотяБыОднуНакладную
        выУвереныЧтоХотитеУдалить0накладных
        выУвереныЧтоХотитеЗагрузитьДругиеКатегорииРанееВнесенныеДанныеБудутУдалены
        необходимоВыбратьХотяБыОднуКатегорию
        выполненинеДанногоДействияНедопустимоВрежимеДомОфис
        неНайденыДругиеТорговыеТочкиДляПеремещенияДолжаБытьНастроенаСинхроинизация
        данноеДействитеНеПоддерживается
        слишкомКороткаяПричина
        необходимоВыбратьХотяБыОднуЗапись
        сПредыдущегоСохраненияИвентаризацииДля0ТоваровКоличествоИзменилось
        введитеНазвание
        слишкомКороткоеНазвание
        приВыполненииДанногоДействияНеОстанетсяСуперАдминистратора
        имяДолжноБытьНеКороче4символов
        картаСТакимШтрихКодомЗакрепленаЗаДругимКлиентом
        необходимоУказатьКоличествоПерсон
        необходимоУказатьНомерСтолика
        действиеНельзяВыполнитьТКвКорзинеЕстьТовары
        некорректноУказанаСуммаПриКоторойОсуществляетсяОтправкаОтчетовНаЕмайл
        приемИзмененийИзДомОфисВозможенТолькоПриВключеннойВыгрузкеБазДанных
        необходимоВыбратьКлиента
        введитеКомментарий
        введитеПричинуУдаленияЗаказа
        необходимоВыбрать2ИлиБолееЗаказовДляОбъединения
        выбранныеЗаказыУспешноОбъединеныВновыйЗаказ0
        измененияВзаказНеБылиВнесены
        заказ0успешноРазделенаНаДваЗаказа1и2
        необходимоУказатьСумму
        текстДолженБытьНеКороче0Букв
        уВасНетНиОднойКатегорииПерейтиКсозданию
        уВасНетНиОднойКатегорииПередВыборомРодительскойНеобходимоСоздать
        хотитеСоздатьКопиюДля0ВыбранныхТоваров
        послеСохраненияНастроекНеобходимоПерезапуститьПрограммуДляЗагрузкиОбновления
        выДействительноХотитеУдалитьВсеДанныеИнастройкиПрограммы
        пожалуйстаОбратитесьКпредставителюВвашемРегионе
        выВключилиОпциюДляПечатиЧекаНоВнастройкахНеУказанТипПринтера
        спасибоЗаВыборИнформацияОлицензииУспешноЗагружена
        вСпискеНетЗаписейДляСохраненияВфайл
        выбраннаяКатегорияБудетУдаленаХотитеПеренестиТоварыВдругую
        дляВступленияНастроекВсилуНеобходимоПерезапуститьПрограмму
        увереныЧтоХотитеОтменитьНастройкуПрограммы
        выДобавляетеНовыйТоварВнакладнуюИуказалиОстатокВручную
        для0товаровЗакупочнаяЦенаПревышаетРозничнуюВсеРавноСохранитьНакладную
        некорректныйАдресЭлектроннойПочты
        дляОтправкиТестовогоПисьмаНеобходимоУказатьАдрес
        неУдалосьОтправитьТестовоеПисьмо
        тестовоеПисьмоОтправленоНа0
        тестовоеПисьмоОтGbsMarket
        еслиВыЧитаетеДанныйТекстЗначитДоставкаРаботает
        продажаВДолгДляДанногоКлиентаНедоступна
        выОтправилиЧекНаПечатьНоНеУказанТипПринтера
    End Enum
#End Region

    ''' <summary>
    ''' Built-in Russian text for each message, chosen by Select Case. Several texts contain
    ''' composite-format placeholders and vbCrLf line breaks and are returned unformatted. Case Else
    ''' returns the member's identifier, so a member added to the enum without a Case still yields a
    ''' non-empty string.
    ''' </summary>
    Private Shared Function getDefaultMsg(msg As stringsForMsgs) As String

        Select Case msg
            Case stringsForMsgs.действительноХотитеОтменить
                Return "Вы действительно хотите отменить?"
            Case stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей
                ' {0} is a count inserted into the text; the string is returned with the
                ' placeholder still in place.
                Return "Вы уверены, что хотите удалить {0} записей?"
            Case stringsForMsgs.вСпискеНетТоваров
                Return "В списке нет товаров"
            Case stringsForMsgs.необходимоВыбратьХотябыОдинТовар
                Return "Необходимо выбрать хотя бы один товар"
            Case stringsForMsgs.для0ТоваровВКорзинеКоличествоБылоУменьшеноДоИмеющегосяВБазеТКБылоУказаноБолееЧемЕстьВНаличии
                Return "Для {0} товаров в корзине количество было уменьшено до имеющегося в базе, т.к. было указано более, чем есть в наличии."
            Case stringsForMsgs.корзинаТоваровНеПустаЗавершитеЛибоОтменитеПродажу
                Return "Корзина товаров не пуста. Завершите либо отмените продажу."
            Case stringsForMsgs.времяНаКомпьютереНеСоответствуетДействительности
                Return "Время на компьютере не соответствует действительности. Запуск программы невозможен."
            Case stringsForMsgs.введитеКомментарийКПродаже
                Return "Введите комментарий к продаже"
            Case stringsForMsgs.необходимоВыбратьИлиДобавитьКлиентаВБазу
                Return "Необходимо выбрать или добавить клиента в базу"
            Case stringsForMsgs.вПапкеСпрограммойОтсутствуютНеобходимыеФайлы
                Return "В папке с программой отсутствуют необходимые для корректной работы файлы. Необходимо переустановить программу в папку, в которую она установлена в данный момент. " & vbCrLf & vbCrLf & "Напишите нам: support@retail.example, если не можете самостоятельно решить проблему."
            Case stringsForMsgs.дисконтнаяКартаСТакимШтрихКодомНеЗакреплена
                Return "Дисконтная карта с таким штрих-кодом не закреплена ни за одним покупателем"
            Case stringsForMsgs.увереныЧтоХотитеОчиститьКорзину
                Return "Вы уверены, что хотите очистить корзину?"
            Case stringsForMsgs.должнаБытьВыбранаОднаЗапись
                Return "Должна быть выбрана только одна запись."
            Case stringsForMsgs.увереныЧтоХотитеЗакрытьВсеНесохраненныеДанныеБудутУтеряны
                Return "Вы уверены, что хотите закрыть? Все не сохраненные данные будут утеряны!"
            Case stringsForMsgs.выСобираетесьОткрытьНастройкиБазыДанных
                Return "Вы собираетесь открыть настройки базы данных. Здесь находятся настройки, которые при неверном использовании могут нарушить работу программы. Не изменяйте настройки, если не понимаете их смысл.  " & vbCrLf & vbCrLf & "Вы уверены, что хотите открыть настройки базы данных?"
            Case stringsForMsgs.действиеНеВыполненоВыВвелиНеверныйПароль
                Return "ДЕЙСТВИЕ НЕ ВЫПОЛНЕНО! " & vbCrLf & vbCrLf & "Причина: Вы ввели неверный пароль для выбранного пользователя!"
            Case stringsForMsgs.действиеНеВыполненоУВасНедостаточноПрав
                Return "ДЕЙСТВИЕ НЕ ВЫПОЛНЕНО! " & vbCrLf & vbCrLf & "Причина: У вас недостаточно прав для данного действия!"
            Case stringsForMsgs.неВсеДанныеВведены
                Return "Не все данные введены!"
            Case stringsForMsgs.выУспешноСнялиНаличныеИзКассы
                Return "Вы успешно сняли наличные из кассы"
            Case stringsForMsgs.неверныйПарольПользователя
                Return "Неверный пароль пользователя"
            Case stringsForMsgs.данныйПользовательВыполнилВходНаДругомПК
                Return "Данный пользователь выполнил вход на другом компьютере"
            Case stringsForMsgs.хотяБыОДинПользовательДолженВойти
                Return "Хотя бы один пользователь должен войти"
            Case stringsForMsgs.выДействительноХотитеУдалитьЗаписейОбИнвентаризации
                ' Two vbCrLf pairs separate the question from the explanation, so the message box
                ' shows a blank line between them.
                Return "Вы действительно хотите удалить {0} записей об инвентаризациях?" & vbCrLf & vbCrLf & "При удалении завершенной инвентаризации количество товаров, для которых была выполнена инвентаризация, будет изменено на разницу, согласно акта инвентаризации. Если инвентаризация не была завершена, количество товара останется неизменным."
            Case stringsForMsgs.хотитеНачатьСначалаСписокБудетОчищен
                Return "Вы действительно хотите начать инвентаризацию с начала? " & vbCrLf & vbCrLf & "Список товаров будет очищен."
            Case stringsForMsgs.выбраннаяИнвентаризацияУжеЗавершенаНельзяПродолжить
                Return "Выбранная инвентаризация уже завершена, ее нельзя продолжить"
            Case stringsForMsgs.необходимоВыбратьХотяБыОднуНакладную
                Return "Необходимо выбрать хотя бы одну накладную"
            Case stringsForMsgs.выУвереныЧтоХотитеУдалить0накладных
                Return "Вы уверены, что хотите удалить {0} накладных?"
            Case stringsForMsgs.выУвереныЧтоХотитеЗагрузитьДругиеКатегорииРанееВнесенныеДанныеБудутУдалены
                Return "Вы уверены, что хотите загрузить другие категории? Ранее внесенные данные будут утеряны."
            Case stringsForMsgs.необходимоВыбратьХотяБыОднуКатегорию
                Return "Необходимо выбрать хотя бы одну категорию."
            Case stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис
                Return "Выполнение данного действия недопустимо в режиме Дом\Офис"
            Case stringsForMsgs.неНайденыДругиеТорговыеТочкиДляПеремещенияДолжаБытьНастроенаСинхроинизация
                Return "Не найдены другие торговые точки. Для перемещения товаров у Вас должна быть настроена синхронизация между магазинами."
            Case stringsForMsgs.данноеДействитеНеПоддерживается
                Return "Данное действие не поддерживается."
            Case stringsForMsgs.слишкомКороткаяПричина
                Return "Слишком короткая причина"
            Case stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись
                Return "Необходимо выбрать хотя бы одну запись"
            Case stringsForMsgs.сПредыдущегоСохраненияИвентаризацииДля0ТоваровКоличествоИзменилось
                Return "С предыдущего сохранения процесса инвентаризации для {0} товаров количество в базе изменилось. Такие товары отмечены красным цветом, количество в базе и количество по факту для данных товаров было изменено!"
            Case stringsForMsgs.введитеНазвание
                Return "Введите название"
            Case stringsForMsgs.слишкомКороткоеНазвание
                Return "Слишком короткое название"
            Case stringsForMsgs.приВыполненииДанногоДействияНеОстанетсяСуперАдминистратора
                Return "При выполнении данной операции не останется ни одного пользователя с правами суперадминистратора. Операция не будет выполнена."
            Case stringsForMsgs.имяДолжноБытьНеКороче4символов
                Return "Имя должно быть не короче 4 символов"
            Case stringsForMsgs.картаСТакимШтрихКодомЗакрепленаЗаДругимКлиентом
                Return "Карта с таких штрих-кодом закреплена за другим клиентом"
            Case stringsForMsgs.необходимоУказатьКоличествоПерсон
                Return "Необходимо указать количество персон"
            Case stringsForMsgs.необходимоУказатьНомерСтолика
                Return "Необходимо указать номер столика"
            Case stringsForMsgs.действиеНельзяВыполнитьТКвКорзинеЕстьТовары
                Return "Действие нельзя выполнить, т.к. в корзине есть товары"
            Case stringsForMsgs.некорректноУказанаСуммаПриКоторойОсуществляетсяОтправкаОтчетовНаЕмайл
                Return "Некорректно указана сумма покупок, при которой осуществляется отправка отчетов на электронную почту"
            Case stringsForMsgs.приемИзмененийИзДомОфисВозможенТолькоПриВключеннойВыгрузкеБазДанных
                Return "Прием изменений из Дом\Офис возможен только при включенной выгрузке баз данных"
            Case stringsForMsgs.необходимоВыбратьКлиента
                Return "Необходимо выбрать клиента"
            Case stringsForMsgs.введитеКомментарий
                Return "Введите комментарий"
            Case stringsForMsgs.введитеПричинуУдаленияЗаказа
                Return "Введите причину удаления заказа"
            Case stringsForMsgs.необходимоВыбрать2ИлиБолееЗаказовДляОбъединения
                Return "Необходимо выбрать 2 или более заказов для объединения"
            Case stringsForMsgs.выбранныеЗаказыУспешноОбъединеныВновыйЗаказ0
                Return "Выбранные заказы успешно объединены в новый заказ № {0}"
            Case stringsForMsgs.измененияВзаказНеБылиВнесены
                Return "Изменения в заказ не были внесены"
            Case stringsForMsgs.заказ0успешноРазделенаНаДваЗаказа1и2
                ' Three placeholders in order: the original order number and the two order numbers
                ' created from it.
                Return "Заказ № {0} успешно разделен на два заказа: № {1} и № {2}"
            Case stringsForMsgs.необходимоУказатьСумму
                Return "Необходимо указать сумму"
            Case stringsForMsgs.текстДолженБытьНеКороче0Букв
                Return "Текст должен быть не короче {0} букв"
            Case stringsForMsgs.уВасНетНиОднойКатегорииПерейтиКсозданию
                Return "У Вас нет ни одной категории товаров. Перейти к созданию категорий?"
            Case stringsForMsgs.уВасНетНиОднойКатегорииПередВыборомРодительскойНеобходимоСоздать
                Return "У Вас нет ни одной категории товаров. Перед тем, как выбрать родительскую категорию, необходимо создать хотя бы одну категорию."
            Case stringsForMsgs.хотитеСоздатьКопиюДля0ВыбранныхТоваров
                Return "Хотите создать копию для {0} выбранных товаров?"
            Case stringsForMsgs.послеСохраненияНастроекНеобходимоПерезапуститьПрограммуДляЗагрузкиОбновления
                Return "После сохранения настроек необходимо перезапустить программу при активном подключении к интернету для загрузки обновления. " & vbCrLf & vbCrLf & "Версию программы Вы можете проверить в меню на главной форме: Справка-О программе"
            Case stringsForMsgs.выДействительноХотитеУдалитьВсеДанныеИнастройкиПрограммы
                ' {0} is the folder whose contents would be deleted.
                Return "Вы действительно хотите удалить все данные и настройки программ?" & vbCrLf & vbCrLf & "Эти действия невозможно будет отменить. Вам придется заново настраивать программу и вносить всю информацию в базу данных! Будут удалены все настройки, шаблоны, документы и другие файлы, находящиеся в папке {0}" & vbCrLf & vbCrLf & "После подтверждения программа удалит данные и будет закрыта."
            Case stringsForMsgs.пожалуйстаОбратитесьКпредставителюВвашемРегионе
                ' Four placeholders in order: company, e-mail, phone and site of the regional
                ' contact.
                Return "Пожалуйста, обратитесь к представителю TELLAVEL.Market в Вашем регионе: " & vbCrLf & vbCrLf & "Компания: {0}" & vbCrLf & "E-mail: {1}" & vbCrLf & "Телефон: {2}" & vbCrLf & "Сайт: {3}. " & vbCrLf & vbCrLf & "При необходимости посетите официальный сайт http://retail.example"
            Case stringsForMsgs.выВключилиОпциюДляПечатиЧекаНоВнастройкахНеУказанТипПринтера
                Return "Вы включили опцию для печати чека, но в настройках программы у Вас не указан тип принтера." & vbCrLf & "Откройте Файл-Настройки-Оборудование и укажите тип используемого Вами принтера."
            Case stringsForMsgs.спасибоЗаВыборИнформацияОлицензииУспешноЗагружена
                Return "Спасибо за выбор TELLAVEL.Market! Информация о лицензии успешно загружена." & vbCrLf & vbCrLf & "Проверить срок действия лицензии можно в Справка-Информация о лицензии."
            Case stringsForMsgs.вСпискеНетЗаписейДляСохраненияВфайл
                Return "В списке нет записей для сохранения в файл."
            Case stringsForMsgs.выбраннаяКатегорияБудетУдаленаХотитеПеренестиТоварыВдругую
                Return "Выбранная категория будет удалена. Хотите перенести имеющиеся в ней товары в другую категорию?"
            Case stringsForMsgs.дляВступленияНастроекВсилуНеобходимоПерезапуститьПрограмму
                Return "Для вступления настроек в силу необходимо перезапустить программу."
            Case stringsForMsgs.увереныЧтоХотитеОтменитьНастройкуПрограммы
                Return "Уверены, что хотите отменить настройку программы?"
            Case stringsForMsgs.выДобавляетеНовыйТоварВнакладнуюИуказалиОстатокВручную
                Return "Вы добавляете новый товар в накладную и указали остаток вручную. Если Вы и в накладной укажите поступившее количество, то итоговое значение остатка будет задвоено. Рекомендуется начальный остаток оставить равным нулю." & vbCrLf & vbCrLf & "Продолжить добавление товара?"
            Case stringsForMsgs.для0товаровЗакупочнаяЦенаПревышаетРозничнуюВсеРавноСохранитьНакладную
                Return "Для {0} товаров закупочная цена превышает розничную." & vbCrLf & vbCrLf & "Все равно сохранить накладную?"
            Case stringsForMsgs.некорректныйАдресЭлектроннойПочты
                Return "Некорректный адрес электронной почты"
            Case stringsForMsgs.дляОтправкиТестовогоПисьмаНеобходимоУказатьАдрес
                Return "Для отправки тестового письма и отчетов необходимо указать адрес электронной почты. Введите адрес и попробуйте снова."
            Case stringsForMsgs.неУдалосьОтправитьТестовоеПисьмо
                Return "Не удалось отправить тестовое письмо. Обратитесь в службу поддержки"
            Case stringsForMsgs.тестовоеПисьмоОтправленоНа0
                Return "Тестовое письмо отправлено на {0}" & vbCrLf & vbCrLf & "Если в течении 15 минут письмо не будет доставлено, обратитесь в службу поддержки."
            Case stringsForMsgs.тестовоеПисьмоОтGbsMarket
                Return "Тестовое письмо TELLAVEL.Market"
            Case stringsForMsgs.еслиВыЧитаетеДанныйТекстЗначитДоставкаРаботает
                Return "Если Вы читаете данный текст, значит доставка почты работает корректно."
            Case stringsForMsgs.продажаВДолгДляДанногоКлиентаНедоступна
                Return "Продажа в долг для данного клиента недоступна, т.к. максимальная сумма задолженности для него составляет"
            Case stringsForMsgs.выОтправилиЧекНаПечатьНоНеУказанТипПринтера
                Return "Вы отправили чек на печать, но в настройках программы у Вас не указан тип используемого принтера. Откройте Файл-Настройки-Оборудование и укажите тип принтера."
            Case Else
                ' The fallback is the member identifier, for example "введитеНазвание" if that
                ' member had no Case.
                Return msg.ToString
        End Select
    End Function

    ''' <summary>
    ''' Keys for interface strings that getStr looks up under translate/interfaceStrs. The member
    ''' name is the XML key, so renaming one breaks the link to existing language files. Members
    ''' with a Description attribute carry their default text there. The remaining members depend on
    ''' a Case in getDefaultInterfaceStr, or they fall back to their identifier.
    ''' </summary>
    Enum strs
        <Description("Алкоголь")>
        алкоголь
        <Description("Администратор")>
        администратор
        <Description("Банковская карта")>
        банковскаяКарта
        <Description("Безналичный расчет")>
        безналичныйРасчет
        <Description("Весовые товары")>
        весовыеТовары
        <Description("Возврат")>
        возврат
        <Description("Войти")>
        войти
        <Description("Все категории")>
        всеКатегории
        <Description("Все пользователи")>
        всеПользователи
        <Description("Всю продажу")>
        всюПродажу
        <Description("Вход пользователя")>
        входПользователя
        <Description("Выберите")>
        выберите
        <Description("Выберите клиента")>
        выберитеКлиента
        <Description("Выбранные товары")>
        выбранныеТовары
        <Description("Выйти")>
        выйти
        <Description("Выход пользователя")>
        выходПользователя
        <Description("Готово")>
        готово
        <Description("Далее")>
        далее
        <Description("Дата\время")>
        датаВремя
        <Description("дней")>
        дней
        <Description("Добавить")>
        добавить
        <Description("Документ")>
        документ
        <Description("Дом\офис")>
        домОфис
        <Description("Журнал списаний товаров")>
        журналСписанийТоваров
        <Description("Завершение работы")>
        завершениеРаботы
        <Description("Загрузить")>
        загрузить
        <Description("Загрузка")>
        загрузка
        <Description("Закрыть")>
        закрыть
        <Description("Закрыть программу")>
        закрытьПрограмму
        <Description("Закупочная цена")>
        закупочнаяЦена
        <Description("Запуск")>
        запуск
        <Description("Запуск программы")>
        запускПрограммы
        <Description("Из другой точки")>
        изДругойТочки
        изКаталога
        изображениеТовара
        изЭксель
        истек
        итого
        категорий
        кафе
        колвоЦенников
        колвоЭтикеток
        количество
        магазинСклад
        менеджер
        назад
        наличные
        напомнитьПозже
        нет
        новыйТовар
        обычнаяЦена
        одиночныеИлиСоставныеТовары
        отправить
        переместитьТоварыВДругуюТочку
        <Description("Печатать")>
        печатать
        печатьЦенников
        печатьЭтикеток
        пользователь
        поступление
        причина
        проверкаНаличияНеобходимыхФайлов
        проверкаНаличияОбновления
        программаБудетПерезагруженаДляЗагрзукиОбновления
        продаватьИсписыватьТоварыИзКомплекта
        продаватьИсписыватьЭтотТоварНеКомплект
        продаватьЭтотТоварАсписыватьИзКомплекта
        продавец
        продажа
        редактироватьСписание
        скачиваниеШаблонов
        скачиваниеШаблоновДокументов
        скачиваниеШаблоновЦенников
        скачиваниеШаблоновЭтикеток
        скачиваниеЯзыковыхМодулей
        созданиеРезервнойКопии
        составныеЧасти
        сохранить
        списание
        списать
        способОплаты
        срокДействияЛицензииНа
        срокДействияЛицензииНаИстекаетЧерез
        сумма
        суперадминистратор
        товарыДляСписания
        услуги
        цена
        чек
        случайныйШтрихкод
        штрихкодДляВесовыхТоваров
        журналИнвентаризаций
        эмуляцияКлавиатуры
        обычныйПринтер
        принтерЧековWindowsДрайвер
        принтерЧековEscPos
        фрДрайверАтол
        фрДрайверШтрихМ
        стандартный
        выручка
        прибыль
        категория
        день
        период
        деньНедели
        месяц
        товар
        любой
        несколько
        накладная
        ценники
        этикетки
        статус
        отменена
        завершена
        приостановлена
        комментарий
        отправленоВ
        журналПеремещений
        повторитьОтправку
        введитеКоличество
        оплатить
        скидка
        поиск
        объединитьЗаказы
        разделитьЗаказ
        показатьЗакрытыеЗаказы
        баллы
        бессрочно
        год
        квартал
        неделя
        последняяЗакупочная
        средняяЗакупочная
        категорииРасходвоПоУмолчанию
        название
        пожалуйстаПодождите
        всеДействия
        инвентаризация
        перемещение
        изменениеВручную
        необходимоСоздатьУчетнуюЗаписьСуперАдминистратораДляПолногоКонтроля
        всеТовары
        одинаковыйШк
        одинаковоеНазвание
        приЗапускеИзакрытии
        каждыйЧас
        каждые2часа
        каждые4часа
        каждые12часов
        новый
        вРаботе
        вОжидании
        отмененЗакрыт
        выполненЗакрыт
        всеСтатусы
        неЗакрытые
        заказы
        создан
        закрыт
        покупатель
        товаров
        предоплата
        всегоЗаказов
        суммаЗаказов
        всеПоставщики
        продажи
        всегоПродаж
        наСумму
        оплачено
        всего
        снято
        внесено
        работаютСотрудники
        вКассе
        сертификат
        всеОтделы
        сервер
        начислятьБаллыНаВсюСуммуПокупки
        неНачислятьБаллыНаСуммуОплаченнуюБаллами
        неНачислятьБаллыНаПокупку
        дисконтнаяКарта
        номерТелефона
        недель
        месяцев
        всеГруппы
        неУказан
        <Description("Подарочные сертификаты")>
        подарочныеСертификаты
        <Description("Настройки")>
        настройки
        <Description("Отчеты")>
        отчеты
        <Description("Постуления")>
        поступления
        <Description("Движение наличности")>
        движениеНаличности
        <Description("Товары")>
        товары
        <Description("Карточка товара")>
        карточкаТовара
        <Description("Категории товаров")>
        категорииТоваров
        <Description("Клиенты")>
        клиенты
        <Description("Списания")>
        списания
        <Description("Перемещения")>
        перемещения
        <Description("Заказы\резервы")>
        заказыРезервы
        <Description("Чек\счет")>
        чекСчет
        <Description("Прочие")>
        прочие
        <Description("Настройки программы")>
        настройкиПрограммы
        <Description("Доступ к сводному отчету")>
        доступКСводномуОтчету
        <Description("Редактирование наличных и баланса в сводном отчете")>
        редактированиеНаличныхИБалансаВСводномОтчете
        <Description("Доступ к мастеру отчетов")>
        ДоступКМастеруОтчетов
        <Description("Доступ к журналу продаж")>
        доступКЖурналуПродаж
        <Description("Создание возврата из продажи")>
        созданиеВозвратаИзПродажи
        <Description("Удаление платежа из продажи")>
        удалениеПлатежаИзПродажи
        <Description("Удаление продажи")>
        удалениеПродажи
        <Description("Доступ к журналу поступлений")>
        доступКЖурналуПоступлений
        <Description("Добавление новой накладной")>
        добавлениеНовойНакладной
        <Description("Редактирование накладной")>
        редактированиеНакладной
        <Description("Редактирование накладной, поступившей из другой торговой точки")>
        редактированиеНакладнойПоступившейИзДругойТорговойТочки
        <Description("Удаление накладной")>
        удалениеНакладной
        <Description("Просмотр закупочных цен в накладных")>
        просмотрЗакупочныйЦенВНакладных
        <Description("Внесение наличности")>
        внесениеНаличности
        <Description("Изъятие наличности")>
        изъятиеНаличности
        <Description("Доступ к каталогу товаров")>
        доступККаталогуТоваров
        <Description("Добавление новых товаров")>
        добавлениеНовыхТоваров
        <Description("Редактирование товаров")>
        редактированиеТоваров
        <Description("Удаление товаров")>
        удалениеТоваров
        <Description("Просмотр закупочных цен в каталоге")>
        просмотрЗакупочныхЦенВКаталоге
        <Description("Редактирование цен товара")>
        редактированиеЦенТовара
        <Description("Редактирование остатков товара")>
        редактированиеОстатоковТовара
        <Description("Добавление категорий товаров")>
        добавлениеКатегорийТоваров
        <Description("Редактирование категорий товаров")>
        редактированиеКатегорийТоваров
        <Description("Удаление категорий товаров")>
        удалениеКатегорийТоваров
        <Description("Доступ к списку покупателей")>
        доступКСпискуПоукпателей
        <Description("Добавление нового покупателя")>
        добавлениеНовогоПокупателя
        <Description("Редактирование покупателей")>
        редактированиеПокупателей
        <Description("Удаление покупателей")>
        удалениеПокупателей
        <Description("Смена группы для существующего покупателя")>
        сменаГруппыДляСуществующегоПокупателя
        <Description("Создание\редактирование\удаление групп покупателей")>
        созданиеРедактированиеУдалениеГруппПокупателей
        <Description("Доступ к журналу инвентаризаций")>
        доступКЖурналуИнвентаризаций
        <Description("Проведение инвентаризации")>
        проведениеИнвентаризации
        <Description("Удаление инвентаризации")>
        удалениеИнвентаризации
        <Description("Доступ к журналу списаний")>
        доступКЖурналуСписаний
        <Description("Создание списания товаров")>
        созданиеСписанияТоваров
        <Description("Удаление списания товаров")>
        удалениеСписанияТоваров
        <Description("Доступ к журналу перемещений")>
        доступКЖурналуПеремещений
        <Description("Создание перемещения товаров")>
        созданиеПеремещенияТоваров
        <Description("Удаление перемещений")>
        удалениеПеремещений
        <Description("Ручная установки скидки в чеке")>
        ручнаяУстановкаСкидкиВЧеке
        <Description("Отмена чека\счета")>
        отменаЧекаСчета
        <Description("Уменьшение кол-ва для позиции\удаление позиции")>
        уменьшениеКолваДляПозицииУдалениеПозиции
        <Description("Выбор покупателя вручную")>
        выборПокупателяВручную
        <Description("Доступ к списку заказов\резервов")>
        доступКспискуЗаказовРезервов
        <Description("Создание нового заказа\резерва")>
        созданиеНовогоЗаказаРезерва
        <Description("Редактирование заказа\резерва")>
        редактированиеЗаказаРезерва
        <Description("Удаление заказа\резерва")>
        удалениеЗаказаРезерва
        <Description("Групповое редактирование товаров")>
        групповоеРедактированиеТоваров
        <Description("Добавление")>
        добавление
        <Description("Удаление")>
        удаление
        <Description("Изменение")>
        изменение
        <Description("Вход")>
        вход
        <Description("Выход")>
        выход
        <Description("Прочее")>
        прочее
        <Description("Основная розничная цена")>
        основнаяРозничнаяЦена
    End Enum

    ''' <summary>
    ''' Default text is chosen in three steps. A non-empty result from GetEnumDescription comes
    ''' first, then the Select Case, then the member name. For a member with both a Description and
    ''' a Case, such as печатать, the Case is not reached whenever GetEnumDescription returns a
    ''' non-empty string.
    ''' </summary>
    Private Shared Function getDefaultInterfaceStr(msg As strs) As String

        Dim resStr As String = GetEnumDescription(msg)
        ' Only a non-empty result stops the search. An empty string from GetEnumDescription lets
        ' the Select Case supply the text.
        If resStr.Length > 0 Then Return resStr

        Select Case msg
            Case strs.печатать
                Return "Печатать"
            Case strs.выберитеКлиента
                Return "Выберите клиента"
            Case strs.нет
                Return "Нет"
            Case strs.печатьЦенников
                Return "Печать ценников"
            Case strs.печатьЭтикеток
                Return "Печать этикеток"
            Case strs.колвоЦенников
                Return "Кол-во ценников"
            Case strs.колвоЭтикеток
                Return "Кол-во этикеток"
            Case strs.домОфис
                Return "Дом\Офис"
            Case strs.кафе
                Return "Кафе"
            Case strs.магазинСклад
                Return "Магазин\Склад"
            Case strs.выберите
                Return "Выберите"
            Case strs.добавить
                Return "Добавить"
            Case strs.сохранить
                Return "Сохранить"
            Case strs.продаватьИсписыватьТоварыИзКомплекта
                Return "Набор (продавать и списывать товары из состава)"
            Case strs.продаватьИсписыватьЭтотТоварНеКомплект
                Return "Обычный товар (продавать и списывать этот товар)"
            Case strs.продаватьЭтотТоварАсписыватьИзКомплекта
                Return "Комплект (продавать этот товар, а списывать из состава)"
            Case strs.поступление
                Return "Поступление"
            Case strs.продажа
                Return "Продажа"
            Case strs.возврат
                Return "Возврат"
            Case strs.списание
                Return "Списание"
            Case strs.проверкаНаличияНеобходимыхФайлов
                Return "Проверка наличия необходимых файлов"
            Case strs.созданиеРезервнойКопии
                Return "Создание резервной копии"
            Case strs.проверкаНаличияОбновления
                Return "Проверка наличия обновления"
            Case strs.программаБудетПерезагруженаДляЗагрзукиОбновления
                Return "Программа будет перезагружена для загрузки обновления"
            Case strs.загрузка
                Return "Загрузка"
            Case strs.запуск
                Return "Запуск"
            Case strs.войти
                Return "Войти"
            Case strs.выйти
                Return "Выйти"
            Case strs.срокДействияЛицензииНаИстекаетЧерез
                Return "Срок действия лицензии на TELLAVEL.Market истекает через"
            Case strs.дней
                Return "дней"
            Case strs.напомнитьПозже
                Return "Напомнить позже"
            Case strs.закрытьПрограмму
                Return "Закрыть программу"
            Case strs.срокДействияЛицензииНа
                Return "Срок действия лицензии на TELLAVEL.Market"
            Case strs.истек
                Return "ИСТЕК"
            Case strs.одиночныеИлиСоставныеТовары
                Return "Одиночные или составные товары"
            Case strs.весовыеТовары
                Return "Весовые товары"
            Case strs.услуги
                Return "Услуги"
            Case strs.цена
                Return "Цена"
            Case strs.составныеЧасти
                Return "Составные части"
            Case strs.обычнаяЦена
                Return "Обычная цена"
            Case strs.всеКатегории
                Return "Все категории"
            Case strs.категорий
                Return "Категорий"
            Case strs.количество
                Return "Количество"
            Case strs.товарыДляСписания
                Return "Товары для списания"
            Case strs.списать
                Return "Списать"
            Case strs.редактироватьСписание
                Return "Редактировать списание"
            Case strs.переместитьТоварыВДругуюТочку
                Return "Переместить товары в другую точку"
            Case strs.отправить
                Return "Отправить"
            Case strs.всеПользователи
                Return "Все пользователи"
            Case strs.далее
                Return "Далее"
            Case strs.продавец
                Return "Продавец"
            Case strs.менеджер
                Return "Менеджер"
            Case strs.администратор
                Return "Администратор"
            Case strs.суперадминистратор
                Return "СуперАдминистратор"
            Case strs.изображениеТовара
                Return "Изображение товара"
            Case strs.изКаталога
                Return "Из каталога"
            Case strs.изЭксель
                Return "Из Excel"
            Case strs.изДругойТочки
                Return "Из другой точки"
            Case strs.выбранныеТовары
                Return "Выбранные товары"
            Case strs.всюПродажу
                Return "Всю продажу"
            Case strs.чек
                Return "Чек"
            Case strs.документ
                Return "Документ"
            Case strs.загрузить
                Return "Загрузить"
            Case strs.закрыть
                Return "Закрыть"
            Case strs.назад
                Return "Назад"
            Case strs.готово
                Return "Готово"
            Case strs.журналСписанийТоваров
                Return "Журнал списаний товаров"
            Case strs.датаВремя
                Return "Дата\время"
            Case strs.пользователь
                Return "Пользователь"
            Case strs.причина
                Return "Причина"
            Case strs.скачиваниеЯзыковыхМодулей
                Return "Скачивание языковых модулей..."
            Case strs.скачиваниеШаблоновДокументов
                Return "Скачивание шаблонов документов..."
            Case strs.скачиваниеШаблоновЦенников
                Return "Скачивание шаблонов ценников..."
            Case strs.скачиваниеШаблоновЭтикеток
                Return "Скачивание шаблонов этикеток..."
            Case strs.скачиваниеШаблонов
                Return "Скачивание шаблонов..."
            Case strs.новыйТовар
                Return "Новый товар"
            Case strs.способОплаты
                Return "Способ оплаты"
            Case strs.сумма
                Return "Сумма"
            Case strs.наличные
                Return "Наличные"
            Case strs.банковскаяКарта
                Return "Банковская карта"
            Case strs.безналичныйРасчет
                Return "Безналичный расчет"
            Case strs.запускПрограммы
                Return "Запуск программы"
            Case strs.завершениеРаботы
                Return "Завершение работы"
            Case strs.входПользователя
                Return "Вход пользователя"
            Case strs.выходПользователя
                Return "Выход пользователя"
            Case strs.итого
                Return "Итого"
            Case strs.закупочнаяЦена
                Return "Закупочная цена"
            Case strs.алкоголь
                Return "Алкоголь"
            Case strs.случайныйШтрихкод
                Return "Случайный штрих-код"
            Case strs.штрихкодДляВесовыхТоваров
                Return "Штрих-код для весовых товаров"
            Case strs.журналИнвентаризаций
                Return "Журнал инвентаризаций"
            Case strs.эмуляцияКлавиатуры
                Return "Эмуляция клавиатуры"
            Case strs.обычныйПринтер
                Return "Обычный принтер"
            Case strs.принтерЧековWindowsДрайвер
                Return "Принтер чеков (Windows-драйвер)"
            Case strs.принтерЧековEscPos
                Return "Принтер чеков (ESC/POS)"
            Case strs.фрДрайверАтол
                Return "ФР\ККМ АТОЛ (v.8.*)"
            Case strs.фрДрайверШтрихМ
                Return "ФР\ККМ ШТРИХ-М"
            Case strs.стандартный
                Return "Стандартный"
            Case strs.прибыль
                Return "Прибыль"
            Case strs.выручка
                Return "Выручка"
            Case strs.категория
                Return "Категория"
            Case strs.день
                Return "День"
            Case strs.период
                Return "Период"
            Case strs.деньНедели
                Return "День недели"
            Case strs.месяц
                Return "Месяц"
            Case strs.товар
                Return "Товар"
            Case strs.любой
                Return "Любой"
            Case strs.несколько
                Return "Несколько"
            Case strs.накладная
                Return "Накладная"
            Case strs.ценники
                Return "Ценники"
            Case strs.этикетки
                Return "Этикетки"
            Case strs.статус
                Return "Статус"
            Case strs.отменена
                Return "Отменена"
            Case strs.завершена
                Return "Завершена"
            Case strs.приостановлена
                Return "Приостановлена"
            Case strs.комментарий
                Return "Комментарий"
            Case strs.отправленоВ
                Return "Отправлено в"
            Case strs.журналПеремещений
                Return "Журнал перемещений"
            Case strs.повторитьОтправку
                Return "Повторить отправку"
            Case strs.введитеКоличество
                Return "Введите количество"
            Case strs.оплатить
                Return "Оплатить"
            Case strs.скидка
                Return "Скидка"
            Case strs.поиск
                Return "Поиск"
            Case strs.объединитьЗаказы
                Return "Объединить заказы"
            Case strs.разделитьЗаказ
                Return "Разделить заказ"
            Case strs.показатьЗакрытыеЗаказы
                Return "Показать закрытые заказы"
            Case strs.баллы
                Return "Баллы"
            Case strs.бессрочно
                Return "БЕССРОЧНО"
            Case strs.год
                Return "Год"
            Case strs.квартал
                Return "Квартал"
            Case strs.неделя
                Return "Неделя"
            Case strs.последняяЗакупочная
                Return "Последняя закупочная"
            Case strs.средняяЗакупочная
                Return "Средняя закупочная"
            Case strs.категорииРасходвоПоУмолчанию
                ' One string holding five comma-separated category names, returned as a single
                ' value.
                Return "Товар, Транспорт, Аренда, Налоги, Зарплата сотрудников"
            Case strs.название
                Return "Название"
            Case strs.пожалуйстаПодождите
                Return "Пожалуйста, подождите"
            Case strs.всеДействия
                Return "Все действия"
            Case strs.инвентаризация
                Return "Инвентаризация"
            Case strs.перемещение
                Return "Перемещение"
            Case strs.изменениеВручную
                Return "Изменение вручную"
            Case strs.необходимоСоздатьУчетнуюЗаписьСуперАдминистратораДляПолногоКонтроля
                Return "Необходимо создать учетную запись суперадминистратора для полного контроля за программой. Суперадминистратором является владелец организации или доверенное лицо. Никому не сообщайте пароль от учетной записи суперадминистратора."
            Case strs.всеТовары
                Return "Все товары"
            Case strs.одинаковыйШк
                Return "Одинаковый ШК"
            Case strs.одинаковоеНазвание
                Return "Одинаковое название"
            Case strs.приЗапускеИзакрытии
                Return "При запуске и закрытии"
            Case strs.каждыйЧас
                Return "каждый час"
            Case strs.каждые2часа
                Return "каждые 2 часа"
            Case strs.каждые4часа
                Return "каждые 4 часа"
            Case strs.каждые12часов
                Return "каждые 12 часов"
            Case strs.новый
                Return "Новый"
            Case strs.вРаботе
                Return "В работе"
            Case strs.вОжидании
                Return "В ожидании"
            Case strs.отмененЗакрыт
                Return "Отменен (закрыт)"
            Case strs.выполненЗакрыт
                Return "Выполнен (закрыт)"
            Case strs.всеСтатусы
                Return "Все статусы"
            Case strs.неЗакрытые
                Return "Незакрытые"
            Case strs.заказы
                Return "Заказы"
            Case strs.создан
                Return "Создан"
            Case strs.закрыт
                Return "Закрыт"
            Case strs.покупатель
                Return "Покупатель"
            Case strs.товаров
                Return "Товаров"
            Case strs.предоплата
                Return "Предоплата"
            Case strs.всегоЗаказов
                Return "Всего заказов"
            Case strs.суммаЗаказов
                Return "Сумма заказов"
            Case strs.всеПоставщики
                Return "Все поставщики"
            Case strs.продажи
                Return "Продажи"
            Case strs.всегоПродаж
                Return "Всего продаж"
            Case strs.наСумму
                Return "На сумму"
            Case strs.оплачено
                Return "Оплачено"
            Case strs.всего
                Return "Всего"
            Case strs.снято
                Return "Снято"
            Case strs.внесено
                Return "Внесено"
            Case strs.работаютСотрудники
                Return "Работают сотрудники"
            Case strs.вКассе
                Return "В кассе"
            Case strs.сертификат
                Return "Сертификат"
            Case strs.всеОтделы
                Return "Все отделы"
            Case strs.сервер
                Return "Сервер"
            Case strs.начислятьБаллыНаВсюСуммуПокупки
                Return "Начислять баллы на всю сумму покупки"
            Case strs.неНачислятьБаллыНаСуммуОплаченнуюБаллами
                Return "Не начислять баллы на сумму, оплаченную баллами"
            Case strs.неНачислятьБаллыНаПокупку
                Return "Не начислять баллы на покупку"
            Case strs.дисконтнаяКарта
                Return "Дисконтная карта"
            Case strs.номерТелефона
                Return "Номер телефона"
            Case strs.недель
                Return "Недель"
            Case strs.месяцев
                Return "Месяцев"
            Case strs.всеГруппы
                Return "Все группы"
            Case strs.неУказан
                Return "Не указан"
            Case Else
                ' Members that get neither a non-empty description nor a Case end here and show
                ' their identifier, for example "неУказан" if its Case were removed.
                Return msg.ToString
        End Select

    End Function

End Class
End Namespace
