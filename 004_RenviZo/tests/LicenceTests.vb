Imports System.IO
Imports System.Reflection

''' <summary>
''' The trial licence counted from the data folder's age, the key bound to this machine's
''' TELLAVEL.ID, and the PIN check of Auth_user. No key is made here: the trial comes from the
''' program's own frm_licenseNatification.GenerateDemoLicence.
''' </summary>
<Collection("database")>
Public Class LicenceTests

    ''' <summary>
    ''' Each call makes a new, uniquely named empty folder and points Funcs.Paths.AppDataPath at it,
    ''' so every check starts with no key files and a folder written just now.
    ''' </summary>
    Private Shared Function newDataFolder() As String
        Dim dataPath = Path.Combine(Path.GetTempPath(), "market-licence-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dataPath)
        Funcs.Paths.AppDataPath = dataPath
        Return dataPath
    End Function

    ''' <summary>The trial as the licence dialog grants it when it loads without key.tellavel.</summary>
    Private Shared Function generateDemoLicence() As Boolean
        Using form As New frm_licenseNatification
            ' GenerateDemoLicence is a non-public instance method, so it is found by reflection;
            ' the form is only constructed to invoke it and is disposed without being shown.
            Dim method = GetType(frm_licenseNatification).GetMethod("GenerateDemoLicence", BindingFlags.NonPublic Or BindingFlags.Instance)
            Return CBool(method.Invoke(form, Nothing))
        End Using
    End Function

    <Fact>
    Public Sub FreshDataFolderGetsThirtyDayTrialForThisMachine()
        newDataFolder()
        Assert.True(generateDemoLicence())
        ' Both 29 and 30 days from today are accepted as the trial's end.
        Assert.InRange(KEY.key_DateEnd(), Today.AddDays(29), Today.AddDays(30))
        Assert.Equal(KEY.getTellavelID(), KEY.key_GBSID())
    End Sub

    <Fact>
    Public Sub NoTrialForFolderOlderThanThirtyDaysOrAfterAnnulment()
        Dim oldFolder = newDataFolder()
        ' Backdating the folder 40 days puts it past the 30-day trial, so no key.tellavel is
        ' expected and the end date lies in the past.
        Directory.SetLastWriteTime(oldFolder, Now.AddDays(-40))
        Assert.False(generateDemoLicence())
        Assert.False(File.Exists(Path.Combine(oldFolder, "key.tellavel")))
        Assert.True(KEY.key_DateEnd() < Now)

        Dim annulled = newDataFolder()
        File.WriteAllText(Path.Combine(annulled, "key.annular"), "")
        Assert.False(generateDemoLicence())
        Assert.False(File.Exists(Path.Combine(annulled, "key.tellavel")))
    End Sub

    <Fact>
    Public Sub KeyOfAnotherMachineIsRefused()
        newDataFolder()
        Assert.True(generateDemoLicence())
        ' With the machine ID changed after a valid trial, the key's ID no longer matches, and the
        ' test expects the key to be read as expired and with no user.
        KEY.setIdToRandom()
        Assert.NotEqual(KEY.getTellavelID(), KEY.key_GBSID())
        Assert.True(KEY.key_DateEnd() < Now)
        Assert.Equal(String.Empty, KEY.key_User())
    End Sub

    ''' <summary>Ctrl+Shift+F5 in the licence information asks whether to regenerate the TELLAVEL.ID.</summary>
    <Fact>
    Public Sub CtrlShiftF5AsksToRegenerateTheId()
        newDataFolder()
        Using form As New frm_LicenceInfo
            Dim keys = Windows.Forms.Keys.Control Or Windows.Forms.Keys.Shift Or Windows.Forms.Keys.F5
            ' One question is expected from the key press, and it is answered No.
            Assert.Equal(1, Dialogs.Answer(Windows.Forms.DialogResult.No, Sub() CallPrivate(form, "OnKeyDown", New Windows.Forms.KeyEventArgs(keys))))
        End Using
    End Sub

    ''' <summary>
    ''' Only user 2 is active with a high enough level: user 1 has level 10, user 3 is deleted and
    ''' user 4 is kicked.
    ''' </summary>
    Private Shared ReadOnly staff As New List(Of entity.user) From {
        New entity.user With {.id = 1, .password = "1111", .accessLevel = 10},
        New entity.user With {.id = 2, .password = "2222", .accessLevel = 100},
        New entity.user With {.id = 3, .password = "3333", .accessLevel = 100, .isDelete = True},
        New entity.user With {.id = 4, .password = "4444", .accessLevel = 100, .isKicked = True}}

    <Fact>
    Public Sub RightPinIsAcceptedAndWrongOneRefused()
        Assert.Equal(2, Auth_user.userIdByPin(staff, "2222", 30))
        Assert.Equal(defs.authUserId_cancel, Auth_user.userIdByPin(staff, "9999", 0))
    End Sub

    <Fact>
    Public Sub PinOfDeletedOrKickedUserOrTooLowLevelIsRefused()
        Assert.Equal(defs.authUserId_cancel, Auth_user.userIdByPin(staff, "3333", 0))
        Assert.Equal(defs.authUserId_cancel, Auth_user.userIdByPin(staff, "4444", 0))
        ' User 1's PIN is right, but its level 10 is below the minimum of 30 given, so it is
        ' refused too.
        Assert.Equal(defs.authUserId_cancel, Auth_user.userIdByPin(staff, "1111", 30))
        Assert.Equal(defs.authUserId_cancel, Auth_user.userIdByPin(staff, "", 0))
    End Sub

End Class
