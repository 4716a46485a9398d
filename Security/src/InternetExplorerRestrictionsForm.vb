' Shows eight Internet Explorer policy restrictions as a checklist, read as DWORD values from two
' policy keys under HKEY_CURRENT_USER, and writes back only the ones the user toggled. On Load,
' BuildList reads each value, turns it into a list item, and tags it with a RestrictInfo that
' remembers the state read from the registry. The ItemCheck handler compares each toggle with that
' remembered state to mark rows "Changed" and to enable the update button. btnUpdate_Click then
' passes each changed row to UpdateSettings and calls BuildList again to reload from the registry.
' The shared isLoaded flag keeps the check and selection handlers idle until the first load has
' finished.
Imports BossMisc
Imports BlackBytes.Registry

Partial Public Class InternetExplorerRestrictionsForm
    Inherits PluginPageForm

#Region " Constructor "

    ''' <summary>
    ''' Builds the page through the base PluginPageForm first. lvRestrict, meInfo and btnUpdate,
    ''' which every handler below uses, are only available after InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Plugin-Specific Properties "

    ''' <summary>
    ''' Fixed text returned for the base page's overridable Heading property.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Internet Explorer Restrictions"
        End Get
    End Property

    ''' <summary>
    ''' Fixed identifier returned for the base page's overridable ID property; the string is
    ''' returned exactly as written.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    ''' <summary>
    ''' Places this page under the "Security" section through the base page's overridable Section
    ''' property.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "Security"
        End Get
    End Property

#End Region

#Region " Misc Private Methods "

    ''' <summary>
    ''' Returns at once with no effect, so the call from the Load handler changes nothing.
    ''' </summary>
    Private Sub LoadHelp()
        ' No help for this dialog
        Return
    End Sub

#Region " Restrictions Methods "

#Region " Const "

    ' Constant string for the registry base key.
    Private Const baseIEKey = "Software\Policies\Microsoft\Internet Explorer\Control Panel"
    ''' <summary>
    ''' Of the eight restrictions, only RestGoMenu (restriction 4) lives under restrictIEKey. The
    ''' other seven are values of baseIEKey. Both paths are opened relative to the HKEY_CURRENT_USER
    ''' root.
    ''' </summary>
    Private Const restrictIEKey = "Software\Policies\Microsoft\Internet Explorer\Restrictions"

#End Region

    ''' <summary>
    ''' Rebuilds the whole list from the registry, adding one item for each of the eight
    ''' restrictions in a fixed order (1 to 8), so each row's index matches its restriction number
    ''' minus one. A restriction counts as enabled only when its DWORD is exactly 1. A missing key,
    ''' a missing value, or any other number (0, 2, and so on) shows as disabled. It is called on
    ''' Load and again after an update, so the displayed states and the remembered states in the
    ''' tags always come from a fresh read.
    ''' </summary>
    Private Sub BuildList()
        'Populate the listview with the restrictions available for viewing.
        Me.meInfo.Text = ""
        ' Clearing first stops a second call, made after btnUpdate_Click, from appending a
        ' duplicate set of eight rows.
        Me.lvRestrict.Items.Clear()

        ' Reused for every row. Each block assigns a New ListViewItem before setting its
        ' properties, so no state carries over between rows.
        Dim item As ListViewItem
        ' Reopened for each restriction and closed inside the branch that found it, so at most one
        ' key handle is open at a time.
        Dim sKey As RegistryKey

        ' A single Try covers all eight blocks. If one read throws, the rows added so far stay in
        ' the list and the rest are skipped.
        Try

            ' Holds the DWORD just read. It is compared only with 1, so any other value falls to
            ' the disabled branch.
            Dim regVal As Integer

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 1, the HomePage value under baseIEKey. The key is opened read-only
            ' (False) because this method only reads. A Nothing result means the key does not
            ' exist yet and leads to the disabled row further down.
            If Not sKey Is Nothing Then
                ' Checking that the value exists before reading it turns an absent value into a
                ' plain "Disabled" row instead of a failed DWORD read.
                If sKey.QueryOnValueExist("HomePage") Then
                    regVal = sKey.QueryDwordValue("HomePage")
                    ' Example: HomePage = 1 gives a checked row with image 1 and a bold navy
                    ' "Enabled"; HomePage = 0 gives an unchecked row with image 0 and a regular
                    ' black "Disabled".
                    If regVal = 1 Then
                        item = New ListViewItem
                        ' Without this line the item's own style would override the sub-item font
                        ' and colour set below, and the status column would not show bold navy or
                        ' black.
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        ' Image 0 marks disabled, 1 enabled, and 2 (set only in the ItemCheck
                        ' handler) a pending change.
                        item.ImageIndex = 1
                        item.Text = "Restrict change to Home Page setting"
                        ' The leading number is the Case that UpdateSettings uses for this value.
                        ' The status string is the registry state at load time, which ItemCheck
                        ' compares against to decide whether a toggle is a change or a return to
                        ' the original.
                        item.Tag = New RestrictInfo(1, "Enabled", "This setting will disable the option to make changes to the user's home page in IE")
                        item.SubItems.Add("Enabled")
                        ' Sub-item 1 is the status column. ItemCheck and btnUpdate_Click later
                        ' read and rewrite its text ("Enabled", "Disabled", "Changed").
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        ' The value exists but is not 1, so it shows as an unchecked "Disabled"
                        ' row with the same text and tip.
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Restrict change to Home Page setting"
                        item.Tag = New RestrictInfo(1, "Disabled", "This setting will disable the option to make changes to the user's home page in IE")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    ' The key exists but has no HomePage value; treated the same as a value other
                    ' than 1.
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Restrict change to Home Page setting"
                    item.Tag = New RestrictInfo(1, "Disabled", "This setting will disable the option to make changes to the user's home page in IE")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                ' Closed only in the branch where the key opened; the Else branch below has no
                ' handle to release.
                sKey.Close()
            Else
                ' No baseIEKey under HKEY_CURRENT_USER at all, so the restriction is shown as
                ' disabled. UpdateSettings creates the key if the user later enables it.
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Restrict change to Home Page setting"
                item.Tag = New RestrictInfo(1, "Disabled", "This setting will disable the option to make changes to the user's home page in IE")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 2, the "Connection Settings" value under baseIEKey. The same three-way
            ' pattern applies: key missing, value missing, or value not 1 gives "Disabled".
            If Not sKey Is Nothing Then
                If sKey.QueryOnValueExist("Connection Settings") Then
                    ' The value name contains a space and must match the one written in Case 2 of
                    ' UpdateSettings exactly, or the reloaded state will not reflect the write.
                    regVal = sKey.QueryDwordValue("Connection Settings")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "Restrict change to connection settings"
                        item.Tag = New RestrictInfo(2, "Enabled", "This setting will disable the option to make changes to the user's connection settings")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Restrict change to connection settings"
                        item.Tag = New RestrictInfo(2, "Disabled", "This setting will disable the option to make changes to the user's connection settings")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Restrict change to connection settings"
                    item.Tag = New RestrictInfo(2, "Disabled", "This setting will disable the option to make changes to the user's connection settings")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                ' Missing-key row for restriction 2. Its tag carries status "Disabled" like the
                ' other disabled rows, so ItemCheck treats it the same way.
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Restrict change to connection setting"
                item.Tag = New RestrictInfo(2, "Disabled", "This setting will disable the option to make changes to the user's connection settings")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 3, the "Connwiz Admin Lock" value under baseIEKey. It is written by Case
            ' 3 of UpdateSettings.
            If Not sKey Is Nothing Then
                If sKey.QueryOnValueExist("Connwiz Admin Lock") Then
                    regVal = sKey.QueryDwordValue("Connwiz Admin Lock")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "Restrict access to Internet Connection Wizard"
                        item.Tag = New RestrictInfo(3, "Enabled", "This setting will disable the option to access the user's Internet Connection Wizard")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Restrict access to Internet Connection Wizard"
                        item.Tag = New RestrictInfo(3, "Disabled", "This setting will disable the option to access the user's Internet Connection Wizard")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Restrict access to Internet Connection Wizard"
                    item.Tag = New RestrictInfo(3, "Disabled", "This setting will disable the option to access the user's Internet Connection Wizard")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Restrict access to Internet Connection Wizard"
                item.Tag = New RestrictInfo(3, "Disabled", "This setting will disable the option to access the user's Internet Connection Wizard")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(restrictIEKey, False)
            ' Restriction 4 is the only one read from restrictIEKey (RestGoMenu). Case 4 of
            ' UpdateSettings opens or creates that same key.
            If Not sKey Is Nothing Then
                If sKey.QueryOnValueExist("RestGoMenu") Then
                    regVal = sKey.QueryDwordValue("RestGoMenu")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "IE Mail and News menu item removed."
                        item.Tag = New RestrictInfo(4, "Enabled", "This setting will remove the Mail and News menu item in Internet Explorer")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "IE Mail and News menu item removed."
                        item.Tag = New RestrictInfo(4, "Disabled", "This setting will remove the Mail and News menu item in Internet Explorer")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "IE Mail and News menu item removed."
                    item.Tag = New RestrictInfo(4, "Disabled", "This setting will remove the Mail and News menu item in Internet Explorer")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "IE Mail and News menu item removed."
                item.Tag = New RestrictInfo(4, "Disabled", "This setting will remove the Mail and News menu item in Internet Explorer")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If


            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 5, the "Advanced" value under baseIEKey. It is written by Case 5.
            If Not sKey Is Nothing Then
                If sKey.QueryOnValueExist("Advanced") Then
                    regVal = sKey.QueryDwordValue("Advanced")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "Restrict change to Advanced IE settings"
                        item.Tag = New RestrictInfo(5, "Enabled", "This setting will disable access to the user's Advanced settings in Internet Explorer")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Restrict change to Advanced IE settings"
                        item.Tag = New RestrictInfo(5, "Disabled", "This setting will disable the option to the user's Advanced settings in Internet Explorer")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Restrict change to Advanced IE settings"
                    item.Tag = New RestrictInfo(5, "Disabled", "This setting will disable the option to the user's Advanced settings in Internet Explorer")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Restrict change to Advanced IE settings"
                item.Tag = New RestrictInfo(5, "Disabled", "This setting will disable the option to the user's Advanced settings in Internet Explorer")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 6, the FormSuggest value under baseIEKey. It is written by Case 6.
            If Not sKey Is Nothing Then
                If sKey.QueryOnValueExist("FormSuggest") Then
                    regVal = sKey.QueryDwordValue("FormSuggest")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "Remove AutoComplete for forms"
                        item.Tag = New RestrictInfo(6, "Enabled", "This setting will disable the option to use AutoComplete in Internet Explorer")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Remove AutoComplete for forms"
                        item.Tag = New RestrictInfo(6, "Disabled", "This setting will disable the option to use AutoComplete in Internet Explorer")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Remove AutoComplete for forms"
                    item.Tag = New RestrictInfo(6, "Disabled", "This setting will disable the option to use AutoComplete in Internet Explorer")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Remove AutoComplete for forms"
                item.Tag = New RestrictInfo(6, "Disabled", "This setting will disable the option to use AutoComplete in Internet Explorer")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 7, the "FormSuggest Passwords" value under baseIEKey. It is written by
            ' Case 7.
            If Not sKey Is Nothing Then
                item.UseItemStyleForSubItems = False
                If sKey.QueryOnValueExist("FormSuggest Passwords") Then
                    regVal = sKey.QueryDwordValue("FormSuggest Passwords")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "Remove prompt to save password dialog box"
                        item.Tag = New RestrictInfo(7, "Enabled", "This setting will disable the save password dialog box from being displayed in Internet Explorer")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Remove prompt to save password dialog box"
                        item.Tag = New RestrictInfo(7, "Disabled", "This setting will disable the save password dialog box from being displayed in Internet Explorer")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Remove prompt to save password dialog box"
                    item.Tag = New RestrictInfo(7, "Disabled", "This setting will disable the save password dialog box from being displayed in Internet Explorer")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Remove prompt to save password dialog box"
                item.Tag = New RestrictInfo(7, "Disabled", "This setting will disable the save password dialog box from being displayed in Internet Explorer")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

            ' HKEY_CURRENT_USER
            sKey = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, False)
            ' Restriction 8, the "Security Tab" value under baseIEKey, and the last row added. It
            ' is written by Case 8.
            If Not sKey Is Nothing Then
                If sKey.QueryOnValueExist("Security Tab") Then
                    regVal = sKey.QueryDwordValue("Security Tab")
                    If regVal = 1 Then
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = True
                        item.ImageIndex = 1
                        item.Text = "Remove the IE Options Security Tab"
                        item.Tag = New RestrictInfo(8, "Enabled", "This setting will remove the Security Tab in Internet Explorer Options dialog box")
                        item.SubItems.Add("Enabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                        item.SubItems(1).ForeColor = Color.Navy
                        Me.lvRestrict.Items.Add(item)
                    Else
                        item = New ListViewItem
                        item.UseItemStyleForSubItems = False
                        item.Checked = False
                        item.ImageIndex = 0
                        item.Text = "Remove the IE Options Security Tab"
                        item.Tag = New RestrictInfo(8, "Disabled", "This setting will remove the Security Tab in Internet Explorer Options dialog box")
                        item.SubItems.Add("Disabled")
                        item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                        item.SubItems(1).ForeColor = Color.Black
                        Me.lvRestrict.Items.Add(item)
                    End If
                Else
                    item = New ListViewItem
                    item.UseItemStyleForSubItems = False
                    item.Checked = False
                    item.ImageIndex = 0
                    item.Text = "Remove the IE Options Security Tab"
                    item.Tag = New RestrictInfo(8, "Disabled", "This setting will remove the Security Tab in Internet Explorer Options dialog box")
                    item.SubItems.Add("Disabled")
                    item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                    item.SubItems(1).ForeColor = Color.Black
                    Me.lvRestrict.Items.Add(item)
                End If
                sKey.Close()
            Else
                item = New ListViewItem
                item.UseItemStyleForSubItems = False
                item.Checked = False
                item.ImageIndex = 0
                item.Text = "Remove the IE Options Security Tab"
                item.Tag = New RestrictInfo(8, "Disabled", "This setting will remove the Security Tab in Internet Explorer Options dialog box")
                item.SubItems.Add("Disabled")
                item.SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                item.SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items.Add(item)
            End If

        Catch ex As Exception
            ' The error is shown with its stack trace instead of being passed on, so callers such
            ' as the Load handler and btnUpdate_Click continue with whatever rows were built.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stays False while the Load handler runs BuildList. Both the check and selection handlers
    ''' return early until it becomes True.
    ''' </summary>
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' Shows a wait message, builds the list, then replaces the message with a short description.
    ''' isLoaded is set in Finally, so the handlers start working even if building the list fails.
    ''' </summary>
    Private Sub InternetExplorerRestrictionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This text only appears because Refresh below repaints the form before the registry reads
        ' begin.
        Me.meInfo.Text = "One moment please - loading available IE Restriction settings."
        LoadHelp()
        ' Forces an immediate repaint so the wait message is visible while BuildList runs on the
        ' UI thread.
        Me.Refresh()
        Try
            ' BuildList reports its own errors in a message box, so this Catch sees only
            ' exceptions raised outside its Try block.
            BuildList()
            Me.meInfo.Text = "This is a basic list of available restrictions you can use with Internet Explorer."
        Catch ex As Exception
        Finally
            ' Set in Finally so a failed build cannot leave the page permanently ignoring checks
            ' and selections.
            isLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs before the item's Checked property takes the new value, so the decision uses e.NewValue
    ''' rather than the item's current state. It restyles only the toggled row, then rescans all
    ''' rows to decide whether the update button should be enabled.
    ''' </summary>
    Private Sub lvRestrict_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvRestrict.ItemCheck
        ' Check to ensure no values change when loading dialog
        If Not isLoaded Then Return

        ' Get the information stored with this item
        Dim info As RestrictInfo = CType(Me.lvRestrict.Items(e.Index).Tag, RestrictInfo)
        ' Matches when the new check state equals the state read from the registry, meaning the
        ' user has returned the row to its original value. Example: a row loaded as "Disabled" and
        ' then checked gets "Changed"; unchecking it again satisfies this test and restores
        ' "Disabled".
        If (e.NewValue = CheckState.Checked And info.Status = "Enabled") Or (e.NewValue = CheckState.Unchecked And info.Status = "Disabled") Then
            ' Restores the enabled look built by BuildList: image 1 and bold navy "Enabled".
            If e.NewValue = CheckState.Checked Then
                Me.lvRestrict.Items(e.Index).UseItemStyleForSubItems = False
                Me.lvRestrict.Items(e.Index).ImageIndex = 1
                Me.lvRestrict.Items(e.Index).SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
                Me.lvRestrict.Items(e.Index).SubItems(1).ForeColor = Color.Navy
                Me.lvRestrict.Items(e.Index).SubItems(1).Text = "Enabled"
            ElseIf e.NewValue = CheckState.Unchecked Then
                Me.lvRestrict.Items(e.Index).UseItemStyleForSubItems = False
                Me.lvRestrict.Items(e.Index).ImageIndex = 0
                Me.lvRestrict.Items(e.Index).SubItems(1).Font = New Font("Arial", 11, FontStyle.Regular)
                Me.lvRestrict.Items(e.Index).SubItems(1).ForeColor = Color.Black
                Me.lvRestrict.Items(e.Index).SubItems(1).Text = "Disabled"
            End If
        Else
            ' The new state differs from the registry state, so the row is marked as pending with
            ' red bold "Changed".
            Me.lvRestrict.Items(e.Index).UseItemStyleForSubItems = False
            ' Image 2 is used only for pending changes; BuildList never assigns it.
            Me.lvRestrict.Items(e.Index).ImageIndex = 2
            Me.lvRestrict.Items(e.Index).SubItems(1).Font = New Font("Arial", 11, FontStyle.Bold)
            Me.lvRestrict.Items(e.Index).SubItems(1).ForeColor = Color.Red
            Me.lvRestrict.Items(e.Index).SubItems(1).Text = "Changed"
        End If

        ' Now cycle through and find out whether to enable the update settings button.
        Dim cI As Integer

        ' Stops at the first row still showing "Changed". If toggles have returned every row to
        ' its loaded state, the loop finds none and the button is disabled below.
        For cI = 0 To Me.lvRestrict.Items.Count - 1
            If Me.lvRestrict.Items(cI).SubItems(1).Text = "Changed" Then
                Me.btnUpdate.Enabled = True
                Return
            End If
        Next
        ' Reached only when no row reads "Changed".
        Me.btnUpdate.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes every row marked "Changed" to the registry, then reloads the list so each row's
    ''' status and remembered tag state match what was just written.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'Update the registry for the settings that need changed here
        Dim cI As Integer
        ' The status text is the only marker of a pending change, so a row whose text is not
        ' exactly "Changed" is skipped.
        For cI = 0 To Me.lvRestrict.Items.Count - 1
            If Me.lvRestrict.Items(cI).SubItems(1).Text = "Changed" Then

                ' TweakID chooses which registry value UpdateSettings writes. It comes from the
                ' number BuildList put in the tag, 1 to 8.
                Dim Info As RestrictInfo = CType(Me.lvRestrict.Items(cI).Tag, RestrictInfo)
                ' The whole item is passed because UpdateSettings reads its Checked state. By the
                ' time the button is clicked, that property already holds the user's new value.
                UpdateSettings(Info.TweakID, Me.lvRestrict.Items(cI))
            End If
        Next
        ' Reloading turns each written value back into an "Enabled" or "Disabled" row and clears
        ' every "Changed" mark.
        BuildList()
        ' Replaces the text BuildList cleared with a note about when the new policy values apply.
        Me.meInfo.Text = "You will need to close all open Internet Explorer browser windows and restart Windows."
    End Sub

    ''' <summary>
    ''' Writes one restriction's DWORD: 1 when the passed item is checked, 0 otherwise. An unchecked
    ''' row is stored as 0, not deleted, and BuildList reads that back as "Disabled". A pID outside
    ''' 1 to 8 matches no Case and writes nothing.
    ''' </summary>
    Private Sub UpdateSettings(ByVal pID As Integer, ByVal pState As ListViewItem)
        Dim key As RegistryKey
        Try
            ' Each Case pairs with the same-numbered block in BuildList and uses the same key and
            ' value name. Only Case 4 uses restrictIEKey; all others use baseIEKey.
            Select Case pID
                Case 1
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    ' Nothing means the policy key does not exist yet, which is common when no
                    ' restriction has been set before.
                    If key Is Nothing Then
                        ' Creating the key makes sure the SetValue below has a key to write into
                        ' on a first-time enable.
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    ' Example: a row first loaded as "Disabled" that the user checked is written
                    ' as HomePage = 1. A row first loaded as "Enabled" that the user unchecked is
                    ' written as 0.
                    If pState.Checked Then
                        key.SetValue("HomePage", 1, RegistryValueType.Dword)
                    Else
                        ' Writing 0 keeps the value present, so BuildList still finds it and shows
                        ' "Disabled" through the value-not-1 branch.
                        key.SetValue("HomePage", 0, RegistryValueType.Dword)
                    End If
                    ' Each Case closes its own key handle before leaving the Select.
                    key.Close()
                Case 2
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("Connection Settings", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("Connection Settings", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
                Case 3
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("Connwiz Admin Lock", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("Connwiz Admin Lock", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
                ' The only Case that uses restrictIEKey, matching where BuildList reads
                ' RestGoMenu.
                Case 4
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(restrictIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(restrictIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("RestGoMenu", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("RestGoMenu", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
                Case 5
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("Advanced", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("Advanced", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
                Case 6
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("FormSuggest", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("FormSuggest", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
                Case 7
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("FormSuggest Passwords", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("FormSuggest Passwords", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
                Case 8
                    ' HKEY_CURRENT_USER
                    key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).OpenSubKey(baseIEKey, True)
                    If key Is Nothing Then
                        key = RegistryDatabase.OpenBaseKey(CType(&H80000001, RegistryRootKey)).CreateSubKey(baseIEKey)
                    End If
                    If pState.Checked Then
                        key.SetValue("Security Tab", 1, RegistryValueType.Dword)
                    Else
                        key.SetValue("Security Tab", 0, RegistryValueType.Dword)
                    End If
                    key.Close()
            End Select

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

#End Region

#End Region

#Region " meInfo "

    ''' <summary>
    ''' Shows the focused row's tip text in meInfo. The box is cleared first, so it stays empty
    ''' before loading finishes and whenever no row has focus.
    ''' </summary>
    Private Sub lvRestrict_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRestrict.SelectedIndexChanged
        Me.meInfo.Text = ""

        ' Selection events raised while the list is first filled are ignored, so no tip replaces
        ' the loading message.
        If Not isLoaded Then Return

        ' FocusedItem can be Nothing, for example when the list is empty after a failed build;
        ' returning here avoids reading a tag from no item.
        If Me.lvRestrict.FocusedItem Is Nothing Then Return
        Dim Info As RestrictInfo = CType(Me.lvRestrict.FocusedItem.Tag, RestrictInfo)

        ' The tip comes from the RestrictInfo built in BuildList. For restriction 5, the enabled
        ' and disabled rows carry slightly different tip text.
        Me.meInfo.Text = Info.Tip
        Return

    End Sub

#End Region


End Class
