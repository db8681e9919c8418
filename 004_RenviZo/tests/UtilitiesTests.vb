Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

Public Class UtilitiesTests

    ''' <summary>
    ''' Each call gives a new name and creates no file, so tests never share a file, and a fresh
    ''' name can stand for a file that does not exist.
    ''' </summary>
    Private Shared Function tempIni() As String
        Return Path.Combine(Path.GetTempPath(), "market-ini-" & Guid.NewGuid().ToString("N") & ".ini")
    End Function

    <Fact>
    Public Sub IniValueIsWrittenAndReadBack()
        Dim file = tempIni()
        Assert.True(INIs.SetINIsetup("Main", "port", "COM3", file, False))
        Assert.Equal("COM3", INIs.GetINIsetup("Main", "port", file, False))
    End Sub

    <Fact>
    Public Sub IniRewriteKeepsKeyOnceAndOtherSectionsAndMissingKeyIsError()
        Dim file = tempIni()
        IO.File.WriteAllLines(file, {"[Main]", "port=COM1", "", "[Other]", "port=COM2"})
        ' Section and key are written in a different case from the file; the checks below show
        ' both are matched regardless of case and the existing port line is rewritten, not added
        ' again.
        Assert.True(INIs.SetINIsetup("main", "PORT", "COM3", file, False))
        Assert.True(INIs.SetINIsetup("Main", "speed", "9600", file, False))

        Assert.Equal("COM3", INIs.GetINIsetup("Main", "port", file, False))
        Assert.Equal("9600", INIs.GetINIsetup("Main", "speed", file, False))
        Assert.Equal("COM2", INIs.GetINIsetup("Other", "port", file, False))
        Assert.Equal(1, IO.File.ReadAllLines(file).Count(Function(l) l.StartsWith("port=COM3", StringComparison.OrdinalIgnoreCase)))
        ' "ERROR" is returned both for a missing key and for a missing file.
        Assert.Equal("ERROR", INIs.GetINIsetup("Main", "missing", file, False))
        Assert.Equal("ERROR", INIs.GetINIsetup("Main", "port", tempIni(), False))
    End Sub

    ''' <summary>The key pressed into a box holding text with the caret at caret; True = key refused.</summary>
    Private Shared Function press(text As String, caret As Integer, key As Char, maxLen As Integer,
                                  Optional allowNegative As Boolean = False, Optional digits As Integer = 2) As KeyPressEventArgs
        Dim box As New TextBox With {.Text = text}
        box.SelectionStart = caret
        Dim e As New KeyPressEventArgs(key)
        ' The result goes into Handled, as a KeyPress handler would set it, so True means the key
        ' is dropped.
        e.Handled = CheckValues.numericInTextbox(box, e, maxLen, allowNegative, digits)
        Return e
    End Function

    <Fact>
    Public Sub NumericBoxTakesDigitAndRefusesLetter()
        Assert.False(press("12", 2, "3"c, 5).Handled)
        Assert.True(press("12", 2, "a"c, 5).Handled)
    End Sub

    <Fact>
    Public Sub NumericBoxKeepsLengthFractionSignAndSeparatorRules()
        Dim culture = Thread.CurrentThread.CurrentCulture
        ' ru-RU has a comma as decimal separator, which the expectations below assume; the old
        ' culture comes back in Finally.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ru-RU")
        Try
            ' With maxLen 3 a fourth digit is refused, yet a comma inside "123" is still taken,
            ' and with digits 2 a third fractional digit is refused.
            Assert.True(press("123", 3, "4"c, 3).Handled)
            Assert.False(press("123", 1, ","c, 3).Handled)
            Assert.True(press("1,25", 4, "5"c, 3).Handled)
            Assert.True(press("1,2", 3, ","c, 3).Handled)
            Assert.True(press("1", 1, ","c, 3, digits:=0).Handled)

            ' Under ru-RU a typed dot is let through but changed to the culture's comma in
            ' KeyChar.
            Dim dot = press("1", 1, "."c, 3)
            Assert.False(dot.Handled)
            Assert.Equal(","c, dot.KeyChar)

            ' A minus is taken only at caret 0, only with allowNegative set, and only while the
            ' text holds no minus yet.
            Assert.False(press("5", 0, "-"c, 3, allowNegative:=True).Handled)
            Assert.True(press("5", 1, "-"c, 3, allowNegative:=True).Handled)
            Assert.True(press("-5", 0, "-"c, 3, allowNegative:=True).Handled)
            Assert.True(press("5", 0, "-"c, 3).Handled)
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
