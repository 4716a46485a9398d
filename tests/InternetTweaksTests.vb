Imports Microsoft.Win32

''' <summary>
''' Tweaks > Internet Tweaks: each page shows a tweak's text and registry state, and Save backs up the key
''' to a .reg file under archives before it writes the value.
''' </summary>
Public Class InternetTweaksTests
    Inherits UiTest

    ''' <summary>
    ''' Relative to HKEY_CURRENT_USER. The machine-wide policy path in the last test is a separate
    ''' key spelled with SOFTWARE.
    ''' </summary>
    Private Const Policies As String = "Software\Policies\Microsoft\Internet Explorer"

    <Fact> Public Sub AppearanceSavesTheTypedWindowsUpdateTextAndWindowTitle()
        SetValue(Registry.CurrentUser, Policies, "Windows Update Menu Text", "Update")
        SetValue(Registry.CurrentUser, "Software\Microsoft\Internet Explorer\Main", "WindowTitle", "Old")
        ' This helper takes the section folder as well as the page and tweak. The Hardware tests
        ' pass only page and tweak.
        Dim backups As String = BackupFolder("InternetTweaks", "InternetExplorerAppearance", "ChangeUpdateText")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Internet Explorer - Appearance", "Change Windows Update Text")
                   ' For text tweaks the check box is hidden, and the value is edited in beText.
                   Assert.False(Member(Of CheckBox)(page, "chkTweak").Visible)
                   ' The same TextBox reference is reused after PickTweak, so the page loads each
                   ' tweak's value into one shared control.
                   Dim text As TextBox = Member(Of TextBox)(page, "beText")
                   Assert.Equal("Update", text.Text)
                   text.Text = "Patches"
                   Save(page)
                   PickTweak(page, "Change IE window title")
                   text.Text = "My Browser"
                   Save(page)
               End Sub)
        ' The backup keeps the old "Update", showing the key was exported before "Patches" was
        ' written.
        Assert.Contains("""Windows Update Menu Text""=""Update""", OnlyBackup(backups))
        Assert.Equal("Patches", Registry.GetValue("HKEY_CURRENT_USER\" & Policies, "Windows Update Menu Text", Nothing))
        Assert.Equal("My Browser", Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main", "WindowTitle", Nothing))
    End Sub

    ''' <summary>The stylesheet tweak is on when "Use My Stylesheet" is 0; a missing key is created.</summary>
    <Fact> Public Sub SecurityCreatesTheStylesKeyToDisableLocalStylesheets()
        ' The False flag stops DeleteSubKeyTree throwing if the key is already gone. With no key,
        ' the box starts unchecked.
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Internet Explorer\Styles", False)
        Dim backups As String = BackupFolder("InternetTweaks", "InternetExplorerSecurity", "DisableStylesheet")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Internet Explorer - Security", "Disable local stylesheets")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   Assert.False(check.Checked)
                   ' Checking the box writes 0 to "Use My Stylesheet", the inverse of the
                   ' MouseTrails check box.
                   check.Checked = True
                   Save(page)
                   Assert.Equal("Uncheck to disable", check.Text)
               End Sub)
        ' The backup names the Styles key even though that key did not exist when the test began.
        Assert.Contains("[HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Styles]", OnlyBackup(backups))
        Assert.Equal(0, Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Styles", "Use My Stylesheet", Nothing))
    End Sub

    ''' <summary>
    ''' Appearance creates the splash screen's machine key and the Windows Update text's policy key when
    ''' missing; another missing key shows the save error and is not made.
    ''' </summary>
    <Fact> Public Sub AppearanceCreatesThePolicyKeysAndTellsOfOtherMissingKeys()
        ' Three keys are removed. The page recreates the first two on save, and the Toolbar key it
        ' must leave absent.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Policies\Microsoft\Internet Explorer", False)
        Registry.CurrentUser.DeleteSubKeyTree(Policies, False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Internet Explorer\Toolbar", False)
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Internet Explorer - Appearance", "Disable IE splash screen")
                   Member(Of CheckBox)(page, "chkTweak").Checked = True
                   Save(page)

                   PickTweak(page, "Change Windows Update Text")
                   Member(Of TextBox)(page, "beText").Text = "Patches"
                   Save(page)

                   PickTweak(page, "Lock IE toolbars")
                   Member(Of CheckBox)(page, "chkTweak").Checked = True
                   ' PerformClick is used instead of Save because the outcome here is the error
                   ' text in meInfo, not a success message.
                   Member(Of Button)(page, "btnSave").PerformClick()
                   Assert.Equal("There has been an error trying to save the new registry setting for: Locked Toolbars", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
        ' NoSplash sits two levels below the deleted policy key, so the page built the whole path.
        Assert.Equal(1, Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions", "NoSplash", Nothing))
        Assert.Equal("Patches", Registry.GetValue("HKEY_CURRENT_USER\" & Policies, "Windows Update Menu Text", Nothing))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\Toolbar"))
    End Sub

    ''' <summary>
    ''' Supplies the section name so each test names only the page and tweak.
    ''' </summary>
    Private Shared Function OpenTweak(ByVal pageName As String, ByVal tweak As String) As Control
        Return TweakPages.OpenTweak("Internet Tweaks", pageName, tweak)
    End Function
End Class
