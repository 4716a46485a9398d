''' <summary>
''' A lookup that turns a short lowercase key into a fixed English paragraph about one Windows
''' Management Instrumentation hardware, operating-system or software-element property, for use as
''' help text. The class has no fields or instances. All of its behaviour is one Shared function
''' built on a single Select Case, so calls never affect one another and need no set-up or order.
''' Each key gets either its own text block or the shared placeholder sentence, which also answers
''' any key the Select does not list. Some blocks are laid out over several lines with vbCrLf, or in
''' columns with vbTab.
''' </summary>
Public Class BossWmiInfo


    ''' <summary>
    ''' Gets its result in one pass through the Select Case. It only ever returns a string literal
    ''' or aNo, so it never returns Nothing. An unknown or Nothing pName matches no Case and ends in
    ''' Case Else instead of raising an error. It receives only a key and never a property value, so
    ''' the numbered meanings quoted in the texts are never applied to any reading here.
    ''' </summary>
    Public Shared Function Into(ByVal pName As String) As String
        '
        '  Method to return a blurb describing a Win32 product class (win32_...) attribute.
        '
        Dim aNo As String = "No information available for this item."
        ' Each Case compares the whole of pName under the Option Compare mode in force. Under the
        ' default Binary mode the match is exact and case-sensitive, so "AdapterRAM" or
        ' "adapterram " with a trailing space falls through to Case Else and returns aNo. Callers
        ' must pass the lowercase tokens exactly as they are spelled here.
        Select Case pName
            ' Cases are tested from top to bottom and the first match ends the Select, with no
            ' fall-through, so each Case must Return its own text. No key appears twice, so the
            ' rough alphabetical order changes no result. A repeated key added later would still
            ' compile but would never be reached.
            Case "accelcaps"
                ' System.Array
                Return "An array of integers indicating the graphics and 3D capabilities of the video controller."
            ' This text is returned as one long line with no line breaks, so any wrapping is left
            ' to whatever control shows it.
            Case "adaptertype"
                Return "The AdapterType property reflects the network medium in use. This property may not be applicable to all types of network adapters listed within this class. Windows NT only."
            Case "adaptercompat"
                Return "The Adapter Compatibility property contains the general chip set used for this computer in order to compare with the system."
            ' Like most entries, this returns a single literal with no concatenation. The key is
            ' the short token, while the returned text names the property in full.
            Case "adapterdactype"
                Return "The Adapter DAC Type property contains as string of the Digital-to-Analog (DAC) chip name or ID"
            Case "adapterram"
                Return "The Adapter RAM indicates the memory size of the video adapter."
            ' One of the shortest texts. Length varies widely between keys, from one phrase to
            ' several paragraphs, so a display must cope with both.
            Case "addresswidth"
                Return "Processor address width in bits."
            ' The two vbCrLf pairs leave a blank line between the description and the VALUES part.
            ' A single pair follows, so the True meaning sits on its own line directly under it.
            Case "autoresetboot"
                Return "The Automatic Reset Boot Option determines whether the automatic reset boot option is enabled - i.e.: whether the machine will try to reboot after a system failure." & vbCrLf & vbCrLf & "VALUES: True or False" & vbCrLf & "If True the automatic reset boot option is enabled."
            Case "autosense"
                Return "A boolean indicating whether the NetworkAdapter is capable of automatically determining the speed or other communications characteristics of the attached network media."""
            ' This key must be passed with exactly the spelling written here, because the
            ' comparison is literal and no other spelling of it is listed.
            Case "availibility"
                ' Inside a Visual Basic string literal, each doubled quote ("") yields one quote
                ' character, so the returned text shows the state names in ordinary double quotes.
                Return "The availability and status of the device.  For example, the Availability property indicates that the device is running and has full power (value=3), or is in a warning (4), test (5), degraded (10) or power save state (values 13-15 and 17). Regarding the power saving states, these are defined as follows: Value 13 (""Power Save - Unknown"") indicates that the device is known to be in a power save mode, but its exact status in this mode is unknown; 14 (""Power Save - Low Power Mode"") indicates that the device is in a power save state but still functioning, and may exhibit degraded performance; 15 (""Power Save - Standby"") describes that the device is not functioning but could be brought to full power 'quickly'; and value 17 (""Power Save - Warning"") indicates that the device is in a warning state, though also in a power save mode."
            ' The unit is given in the text only. The function returns words, never a number or
            ' unit conversion.
            Case "bandwidth"
                Return "Monitor's bandwidth in MegaHertz."
            Case "banklabel"
                Return "A string identifying the physically labeled bank where the memory is located - for example, 'Bank 0' or 'Bank A'."
            Case "bios1"
                Return "The BiosCharacteristics property identifies the BIOS characteristics supported by the system as defined by the System Management BIOS Reference Specification"
            ' bootdevice and buildnumber, just below, return the placeholder explicitly. This
            ' gives the same result Case Else would give for them.
            Case "bootdevice"
                Return aNo
            Case "buildnumber"
                Return aNo
            ' Returns a text while the neighbouring buildnumber returns aNo, so neighbouring keys
            ' in the same area do not share a policy.
            Case "buildtype"
                Return "The BuildType property indicates the type of build used for the operating system. Examples are retail build and checked build."
            Case "capacity"
                Return "The total capacity of this physical memory."
            ' The text refers to a Capabilities array by index. Nothing here links the two keys,
            ' so the link exists only in the wording.
            Case "capdesc"
                Return "An array of free-form strings providing more detailed explanations for any of the video accelerator features indicated in the Capabilities array. Note, each entry of this array is related to the entry in the Capabilities array that is located at the same index."
            Case "caption"
                Return "The Caption property is a short textual description (one-line string) of the object"
            ' codeset returns the placeholder, while the separate key oscodeset further down
            ' returns a full paragraph. Callers must pick the token that gives the text they want.
            Case "codeset"
                Return aNo
            Case "configmanconfig"
                Return "Indicates whether the device is using a user-defined configuration."
            ' The block is one expression joined with & across many source lines. Each trailing &
            ' lets the next line continue without a continuation character.
            Case "configmanerrcode"
                ' Every message line ends with vbCrLf except the last, so the block ends without a
                ' final line break. From 7 onward, each line is a number, a vbTab, then the
                ' message, so the numbers line up in a tab-aware display.
                Return "Indicates the Win32 Configuration Manager error code.  The following values may be returned: " & vbCrLf &
                    "This device is working properly. " & vbCrLf &
                    "This device is not configured correctly. " & vbCrLf &
                    "Windows cannot load the driver for this device. " & vbCrLf &
                    "The driver for this device might be corrupted, or your system may be running low on memory or other resources. " & vbCrLf &
                    "This device is not working properly. One of its drivers or your registry might be corrupted. " & vbCrLf &
                    "The driver for this device needs a resource that Windows cannot manage. " & vbCrLf &
                    "The boot configuration for this device conflicts with other devices. " & vbCrLf &
                    "7" & vbTab & "Cannot filter. " & vbCrLf &
                    "8" & vbTab & "The driver loader for the device is missing. " & vbCrLf &
                    "9" & vbTab & "This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly. " & vbCrLf &
                    "10" & vbTab & "This device cannot start. " & vbCrLf &
                    "11" & vbTab & "This device failed. " & vbCrLf &
                    "12" & vbTab & "This device cannot find enough free resources that it can use. " & vbCrLf &
                    "13" & vbTab & "Windows cannot verify this device's resources. " & vbCrLf &
                    "14" & vbTab & "This device cannot work properly until you restart your computer. " & vbCrLf &
                    "15" & vbTab & "This device is not working properly because there is probably a re-enumeration problem. " & vbCrLf &
                    "16" & vbTab & "Windows cannot identify all the resources this device uses. " & vbCrLf &
                    "17" & vbTab & "This device is asking for an unknown resource type. " & vbCrLf &
                    "18" & vbTab & "Reinstall the drivers for this device. " & vbCrLf &
                    "19" & vbTab & "Your registry might be corrupted. " & vbCrLf &
                    "20" & vbTab & "Failure using the VxD loader. " & vbCrLf &
                    "21" & vbTab & "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation. Windows is removing this device. " & vbCrLf &
                    "22" & vbTab & "This device is disabled. " & vbCrLf &
                    "23" & vbTab & "System failure: Try changing the driver for this device. If that doesn't work, see your hardware documentation. " & vbCrLf &
                    "24" & vbTab & "This device is not present, is not working properly, or does not have all its drivers installed. " & vbCrLf &
                    "25" & vbTab & "Windows is still setting up this device. " & vbCrLf &
                    "26" & vbTab & "Windows is still setting up this device. " & vbCrLf &
                    "27" & vbTab & "This device does not have valid log configuration. " & vbCrLf &
                    "28" & vbTab & "The drivers for this device are not installed. " & vbCrLf &
                    "29" & vbTab & "This device is disabled because the firmware of the device did not give it the required resources. " & vbCrLf &
                    "30" & vbTab & "This device is using an Interrupt Request (IRQ) resource that another device is using. " & vbCrLf &
                    "31" & vbTab & "This device is not working properly because Windows cannot load the drivers required for this device."
            ' The text holds the literal characters "<P>". They are returned as-is, so a plain
            ' text control shows them rather than a paragraph break. ressyspaletteentries and
            ' syspaletteentries do the same.
            Case "colortableentries"
                Return "The ColorTableEntries property indicates the size of the system's color table, if the device has a color depth of no more than 8 bits per pixel, null otherwise. <P>Example: 256"
            Case "countrycode"
                Return "The CountryCode property indicates the code for the country/regionused by the operating system. Values are based on international phone dialing prefixes (also referred to as IBM country/region codes). The CountryCode string can use up to six characters to define the country/region code value."
            ' A single plain sentence. Texts like this one can be shown as-is, while the
            ' multi-line blocks need a control that honours vbCrLf.
            Case "cpustatus"
                Return "The CpuStatus property specifies the current status of the processor. Changes in status arise from processor usage, not the physical condition of the processor."
            Case "csdversion"
                Return "The CSD Version property contains a null-terminated string, that indicates the latest Service Pack installed on the computer system. If no Service Pack is installed, the string is NULL. For computer systems running Windows 95, this property contains a null-terminated string that provides arbitrary additional information about the operating system."
            ' curclockspeed returns a text, but the maxclockspeed key further down returns aNo, so
            ' the pair is only half documented.
            Case "curclockspeed"
                Return "The current speed (in MHz) of this processor."
            Case "curlang"
                Return "The Current Language property shows the name of the current BIOS language."
            ' All eight keys from currscanmode through currnumrows return the placeholder. Only
            ' currvolts in this group has text of its own.
            Case "currscanmode"
                Return aNo
            Case "currrefreshrate"
                Return aNo
            Case "currhorresolution"
                Return aNo
            Case "currvertresolution"
                Return aNo
            Case "currbitsperpixel"
                Return aNo
            Case "currcolornum"
                Return aNo
            Case "currnumcols"
                Return aNo
            Case "currnumrows"
                Return aNo
            ' The worked example in this text checks out as stated: 1.8 V times 10 gives 18, which
            ' is 12h, and 80h plus 12h gives 92h. The function itself does no such arithmetic.
            Case "currvolts"
                Return "The CurrentVoltage specifies the voltage of the processor. Bits 0-6 of the field contain the processor's current voltage times 10. This value is only set when SMBIOS designates a voltage value. For specific values, see VoltageCaps." & vbCrLf & "Example: field value for a processor voltage of 1.8 volts would be 92h = 80h + (1.8 x 10) = 80h + 18 = 80h + 12h."
            ' The text relates DataWidth to TotalWidth, which has its own entry under totalwidth.
            ' Edits to one paragraph may need matching edits to the other.
            Case "datawidth"
                Return "Data width of the physical memory, in bits. A data width of 0 and a total width of 8 would indicate that the memory is solely used to provide error correction bits."
            ' A single vbCrLf pair after the first sentence would only break the line. The doubled
            ' pair used here also leaves a blank line before the False case.
            Case "daylightsavings"
                Return "The Enable Daylight Savings Time property indicates whether Daylight Savings time is recognized on this machine." & vbCrLf & vbCrLf & "False - time does not move an hour ahead or behind in the year."
            Case "dblspeedthreshold"
                Return "The DoubleSpeedThreshold property contains one of two acceleration values. The sensitivity of the pointing device doubles (toggles from the first to the second value) when the pointing device moves a distance greater than this threshold value."
            ' description and deviceid both return the placeholder. Their explicit Cases produce
            ' the same result Case Else would.
            Case "description"
                Return aNo
            Case "deviceid"
                Return aNo
            Case "deviceinterface"
                Return "The Device Interface property indicates the type of interface used for the pointing device."
            ' The example is set off with vbLf alone, while the other multi-line texts use vbCrLf
            ' pairs, so the line break it produces depends on how the display control treats a
            ' bare line feed.
            Case "devicelocate"
                Return "The DeviceLocator property indicates the label of the socket or circuit board that holds this memory." & vbLf & "Example: SIMM 3"
            Case "displaytype"
                Return "The type of desktop monitor or CRT. For example, multiscan color or monochrome monitors (values 2 or 3, respectively) can be indicated in this property."
            ' The value list is run together on one line. Items are marked only by "number, vbTab,
            ' -, vbTab", and the pairs of vbTab indent the wrapped wording of item 4, so there is
            ' no vbCrLf anywhere in this text.
            Case "dithertype"
                ' This continues the Return above through the trailing &. The whole dithertype
                ' text is one string built from both source lines.
                Return "The DitherType property indicates the dither type of the video controller.  The property can be one of the following predefined values, or a driver-defined value greater than or equal to 256: Value Meaning :-1" & vbTab & "-" & vbTab & "No dithering. 2" & vbTab & "-" & vbTab & "Dithering with a coarse brush. 3" & vbTab & "-" & vbTab & "Dithering with a fine brush. 4" & vbTab & "-" & vbTab & "Line art dithering; a special dithering " & vbTab & vbTab &
                    "method that produces well defined borders " & vbTab & vbTab & "between black, white, and gray scalings. " & vbTab & vbTab & "It is not suitable for images that include " & vbTab & vbTab & "continuous graduations in intensity and " & vbTab & vbTab & "hue such as scanned photographs. 5" & vbTab & "-" & vbTab & "Device does grayscaling."
            ' The text quotes a hexadecimal sentinel in C-style 0x notation. The function does not
            ' compare anything against it.
            Case "devicespecificpens"
                Return "The Device Specific Pens property indicates the current number of device-specific pens. 0xffff means the device does not support pens."
            ' dmabuffersize, domain, driverversion and driverdate form a run of four keys that all
            ' return the placeholder.
            Case "dmabuffersize"
                Return aNo
            Case "domain"
                Return aNo
            Case "driverversion"
                Return aNo
            Case "driverdate"
                Return aNo
            ' The text mentions CIM_SoftwareElement. elementid, elementstate, idcode, othertargets
            ' and targetos all return text describing software-element properties.
            Case "elementid"
                Return "This is an identifier for this software element and is designed to be used in conjunction with other keys to create a unique representation  of this CIM_SoftwareElement"
            Case "elementstate"
                Return "The SoftwareElementState is defined in this model to  identify various states of a software elements life cycle. A software element in the deployable state describes the details necessary to successful distribute it and the details (conditions and actions) required to create a software element in the installable state (i.e., the next state). A software element in the installable state describes the details necessary to successfully install it and the details (conditions and actions) required to create a software element in the executable state (i.e., the next state). A software element in the executable state describes the details necessary to successfully start it and the details (conditions and actions) required to create a software element in the running state (i.e., the next state). A software element in the running state describes the details necessary to monitor and operate on a start element."""
            Case "extclock"
                Return "The ExtClock property specifies the external clock frequency. If the frequency is unknown this property is set to null."
            Case "formfactor"
                Return "The implementation form factor for the chip. For example, values such as SIMM (7), TSOP (9) or PGA (10) can be specified."
            Case "handedness"
                Return aNo
            Case "hotswap"
                Return "A physical component can be hot swapped if it is possible to replace the element with a physically different but equivalent one while the containing package has power applied to it (i.e., is 'on').  For example, a fan component may be designed to be hot swapped. All components that can be hot swapped are inherently removable and replaceable ."
            ' The icmintent text spans four source lines joined by trailing &. Its layout follows
            ' the same number-tab-dash-tab scheme as dithertype, with no line breaks between
            ' values.
            Case "icmintent"
                Return "The ICMIntent ( Image Color Matching Intent ) property indicates the specific value of one of the three possible color matching methods, (or intents) that should be used by default. This property is primarily for non-ICM applications. ICM applications establish intents by using the ICM functions. This property can be one of the following predefined values, or a driver defined value greater than or equal to 256.Value Meaning :-1" & vbTab & "-" & vbTab &
                    "Color matching should optimize for color saturation. This value " & vbTab & vbTab & "is the most appropriate choice for business graphs when dithering " & vbTab & vbTab & "is not desired. 2" & vbTab & "-" & vbTab &
                    "Color matching should optimize for color contrast. This value " & vbTab & vbTab & "is the most appropriate choice for scanned or photographic images " & vbTab & vbTab & "when dithering is desired. 3" & vbTab & "-" & vbTab &
                    "Color matching should optimize to match the exact color requested. " & vbTab & vbTab & "This value is most appropriate for use with business logos or other " & vbTab & vbTab & "images when an exact color match is required."
            ' Built the same way as icmintent. The four method values run together on one line,
            ' separated by vbTab markers rather than vbCrLf.
            Case "icmmethod"
                Return "The ICMMethod ( Image Color Matching Method ) property specifies how ICM is handled. For a non-ICM application, this property shows howICM is enabled. For ICM applications, the system examines this member to determine how to handle ICM support. This property can be one of the following predefined values, or a driver-defined value greater than or equal to 256.Value Meaning :-1" & vbTab & "-" & vbTab &
                    "Specifies that ICM is disabled. 2" & vbTab & "-" & vbTab & "Specifies that ICM is handled by Windows. 3" & vbTab & "-" & vbTab & "Specifies that ICM is handled by the device driver. 4" & vbTab & "-" & vbTab & "Specifies that ICM is handled by the destination device. "
            Case "idcode"
                Return "The value of this property is the manufacturer's identifier for this software element. Often this will be a stock keeping unit (SKU) or a part number."
            ' The vbCrLf puts the example on its own line below the description.
            Case "index"
                Return "The Index property indicates the network adapter's  index number, which is stored in the system registry. " & vbCrLf & "Example: 0."
            Case "inffilename"
                Return aNo
            Case "infsection"
                Return aNo
            ' The returned text is three segments joined by vbCrLf: the description, the value
            ' meaning, and a closing note.
            Case "installed"
                Return "The Installed property determines whether the network adapter is installed in the system." & vbCrLf & "Values: TRUE or FALSE. A value of TRUE indicates the network adapter is installed.  " & vbCrLf & "The Installed property has been deprecated.  There is no replacementvalue and this property is now considered obsolete."
            ' The existing type note sits above the Return, and the function still returns only
            ' descriptive text for this key, never a date.
            Case "installdate"
                ' System.DateTime
                Return "The InstallDate property is datetime value indicating when the object was installed. A lack of a value does not indicate that the object is not installed."
            Case "installlang"
                Return "The Installable Languages property indicates the number of languages available for installation on this system. Language may determine properties such as the need for Unicode and bi-directional text."
            Case "installdisplaydrivers"
                Return aNo
            ' This entry and interposition below each explain what a value of 0 means in their
            ' wording. No value is ever checked here.
            Case "interdatadepth"
                Return "The InterleaveDataDepth property indicates the maximum number of consecutive rows of data that are accessed in a single interleaved transfer from the memory device. If the value is 0, then the memory is not interleaved."
            Case "interposition"
                Return "The position of this physical memory in an interleave. 0 indicates non-interleaved. 1 indicates the first position, 2 the second position and so on. For example, in a 2:1 interleave, a value of '1' would indicate that the memory is in the 'even' position."
            Case "islocked"
                Return "An indication of whether the device is locked, preventing user input or output."
            ' lastboottime, like localdatetime and loadpercent just below, returns the
            ' placeholder.
            Case "lastboottime"
                Return aNo
            Case "lasterrcode"
                Return "Last Error Code captures the last error code reported by the logical device."
            Case "listlang"
                Return "The List of languages property contains a list of namesof available BIOS-installable languages."
            Case "loadpercent"
                Return aNo
            Case "localdatetime"
                Return aNo
            Case "locale"
                Return "The Locale property indicates the language identifier used by the operating system. A language identifier is a standard international numeric abbreviation for a country or region. Each language has a unique language identifier (LANGID), a 16-bit value that consists of a primary language identifier and a secondary language identifier."
            ' The key is used exactly as written. Its text describes the MACAddress property.
            Case "macaddie"
                Return "The MACAddress property indicates the media access control address for this network adapter. A MAC address is a unique 48-bit number assigned to the network adapter by the manufacturer. It uniquely identifies this network adapter and is used for mapping TCP/IP network communications."
            Case "manufacturer"
                Return "The name of the manufacturer of the device or component."
            Case "maxclockspeed"
                Return aNo
            Case "maxmemsupport"
                Return aNo
            Case "memtype"
                Return aNo
            ' minrefreshrate is listed before maxrefreshrate, one of several places where the
            ' order is not strictly alphabetical. Order has no effect because every key is
            ' distinct.
            Case "minrefreshrate"
                Return "Minimum refresh rate of the video controller in Hertz."
            Case "maxrefreshrate"
                Return "Maximum refresh rate of the video controller in Hertz"
            Case "model"
                Return aNo
            Case "monochrome"
                Return aNo
            ' The example is placed on a second line by the vbCrLf after the description.
            Case "montype"
                Return "The MonitorType property indicates the type of monitor. " & vbCrLf & "Example: NEC 5FGp"
            Case "mpu401addie"
                Return aNo
            Case "name"
                Return aNo
            Case "netconnectid"
                Return "The NetConnectionID property specifies the name of the network connection as it appears in the 'Network Connections' folder."
            ' The block is a header followed by eleven lines, numbered 0 through 10, each in "n -
            ' state" form and joined by vbCrLf.
            Case "netconnectstatus"
                Return "NetConnectionStatus is a string indicating the state of the network adapter's connection to the network. The value of the property is to be interpreted as follows:" & vbCrLf &
                    "0 - Disconnected" & vbCrLf &
                    "1 - Connecting" & vbCrLf &
                    "2 - Connected" & vbCrLf &
                    "3 - Disconnecting" & vbCrLf &
                    "4 - Hardware not present" & vbCrLf &
                    "5 - Hardware disabled" & vbCrLf &
                    "6 - Hardware malfunction" & vbCrLf &
                    "7 - Media disconnected" & vbCrLf &
                    "8 - Authenticating" & vbCrLf &
                    "9 - Authentication succeeded" & vbCrLf &
                    "10 - Authentication failed"""
            Case "nicmaxspeed"
                Return "The maximum speed, in bits per second, for the network adapter."
            ' numcolorplanes, numvidpages and organization below all return the placeholder.
            Case "numcolorplanes"
                Return aNo
            Case "numvidpages"
                Return aNo
            Case "organization"
                Return aNo
            ' This key returns the code-page paragraph, while codeset higher up returns aNo for
            ' the same subject.
            Case "oscodeset"
                Return "The CodeSet property indicates the code page value used by the operating system. A code page contains a character table used by the operating system to translate strings for different languages. The American National Standards Institute (ANSI) lists values that represent defined code pages. If the operating system does not use an ANSI code page, this member will be set to 0. The CodeSet string can use up to six characters to define the code page value."
            ' A description followed by a vbCrLf and the value meaning on a second line.
            Case "osdebug"
                Return "The Debug property indicates whether the operating system is a checked (debug) build. Checked builds provide error checking, argument verification, and system debugging code. Additional code in a checked binary generates a kernel debugger error message and breaks into the debugger. This helps  immediately determine the cause and location of the error. Performance suffers in the checked build due to the additional code that is executed." & vbCrLf & "Values: TRUE or FALSE, A value of TRUE indicates the debugging version of User.exe is installed."
            Case "osdistributed"
                Return "True or False -  indicating whether the operating system is distributed across several computer system nodes. If so, these nodes should be grouped as a cluster."
            Case "osencryptlevel"
                Return "The EncryptionLevel property specifies if the encryption level for secure transactions is 40-bit, 128-bit, or n-bit encryption."
            Case "oslanguage"
                Return "The OSLanguage property indicates which language version of the operating system is installed."
            ' osphysicalmem returns the placeholder, as does totalphymem further down. Neither key
            ' has memory-size text.
            Case "osphysicalmem"
                Return aNo
            Case "osvirtmem"
                Return "Number of kilobytes of virtual memory currently unused and available. For example, this may be calculated by adding the amount of free RAM to the amount of free paging space (i.e., adding the properties, FreePhysicalMemory and FreeSpaceInPagingFiles)."
            Case "ospagefile"
                Return "The total number of KBytes that can be mapped into the OperatingSystem's paging files without causing any other pages to be swapped out. 0 indicates that there are no paging files."
            ' osserialnumber, ossys, ossysdrive, ossysfolder, ostype and oswindir form a run of
            ' six consecutive keys that all return aNo.
            Case "osserialnumber"
                Return aNo
            Case "ossys"
                Return aNo
            Case "ossysdrive"
                Return aNo
            Case "ossysfolder"
                Return aNo
            Case "ostype"
                Return aNo
            Case "oswindir"
                Return aNo
            ' The existing type note applies to the property described. The function still returns
            ' only the paragraph.
            Case "otherfamilydesc"
                ' System.String
                Return "A string describing the processor family type - used when the family property is set to 1 (""Other""). This string should be set to NULL when the family property is any value other than 1."
            Case "otherident"
                Return "OtherIdentifyingInfo captures additional data, beyond asset tag information, that could be used to identify a physical element. One example is bar code data associated with an element that also has an asset tag. Note that if only bar code data is available and is unique/able to be used as an element key, this property would be NULL and the bar code data used as the class key, in the tag property."
            Case "othertargets"
                Return "The Other Target OS property records the manufacturer and  operating system type for a software element when  the Target Operating System property has a value of  1 (""Other"").  Therefore, when the Target Operating System property has a value of ""Other"", the Other Target OS  property must have a non-null value.  For all other values  of TargetOperatingSystem, the OtherTargetOS property is to be NULL. "
            ' partnum and pbuttonnum return the placeholder. phardwaretype, just below, is the
            ' only key in this run with text of its own.
            Case "partnum"
                Return aNo
            Case "pbuttonnum"
                Return aNo
            Case "phardwaretype"
                Return "The HardwareType property indicates the type of hardware type used for the Win32 pointing device. " & vbCrLf & "Example: MICROSOFT PS2 MOUSE"
            ' plusprodid, plusversion and ppointtype all fall back to aNo.
            Case "plusprodid"
                Return aNo
            Case "plusversion"
                Return aNo
            Case "ppointtype"
                Return aNo
            Case "pixelsperx"
                Return "The PixelsPerXLogicalInch property indicates the resolution along the X axis (horizontal direction) of the monitor."
            Case "pixelspery"
                Return "The PixelsPerYLogicalInch property indicates the resolution along the Y axis (vertical direction) of the monitor."
            Case "presolution"
                Return "The Resolution property indicates the tracking resolution." & vbCrLf & "Example: 0"
            ' primaryowner, prodname and producttype form three consecutive keys without text.
            Case "primaryowner"
                Return aNo
            Case "prodname"
                Return aNo
            Case "producttype"
                Return aNo
            ' The processorid text is three paragraphs. Each vbCrLf & vbCrLf pair inserts a blank
            ' line between them.
            Case "processorid"
                Return "The Processor ID contains the processor specific information that describes the processors features." & vbCrLf & vbCrLf &
                    "For x86 class CPUs, the fields format depends on the processor's support of the CPUID instruction. If the instruction is supported, the Processor ID property contains two DWORD-formatted values. The first (offset 08h-0Bh) is the EAX value returned by a CPUID instruction with input EAX set to 1. The second (offsets 0Ch-0Fh) is the EDX value returned by that instruction." & vbCrLf & vbCrLf &
                    "Only the first two bytes of the Processor ID are significant (all others are set to 0) and contain (in WORD format) the contents of the DX register at CPU reset."
            ' Each value line is built as vbCrLf followed by "n - name ", so the returned text
            ' ends with a trailing space and no final line break.
            Case "procarchitecture"  ' 0  x86  '1 MIPS  '2     Alpha  '3 PowerPC '6 ia64
                Return "The Architecture property specifies the processor architecture used by this platform. It returns one of the following integer values:" & vbCrLf & "0 - x86 " & vbCrLf & "1 - MIPS " & vbCrLf & "2 - Alpha " & vbCrLf & "3 - PowerPC " & vbCrLf & "6 - ia64 "
            Case "procdatawidth"
                Return "Processor data width in bits."
            Case "procfamily"
                Return "The processor family type. For example, values include ""Pentium(R) processor with MMX(TM) technology"" (14) and ""68040"" (96)."
            Case "proclevel"
                Return "The Level property further defines the processor type. The value depends on the architecture of the processor."
            ' procnumber returns aNo, while every other proc-prefixed key has its own text.
            Case "procnumber"
                Return aNo
            Case "procrevision"
                Return "The Revision property specifies the system's architecture-dependent revision level. The meaning of this value depends on the architecture of the processor. It contains the same values as the ""Version"" member, but in a numerical format."
            Case "procrole"
                Return "A free form string describing the role of the processor - for example, ""Central Processor""' or ""Math Processor"""
            Case "procstepping"
                Return "Stepping is a free-form string indicating the revision level of the processor within the processor family."
            Case "proctype"
                Return "The ProcessorType property specifies the processor's primary function."
            Case "procupgrading"
                Return "CPU socket information including data on how this Processor can be upgraded (if upgrades are supported). This property is an integer enumeration."
            Case "protocolsupport"
                Return aNo
            ' The text states the range rule for the property, with 0 invalid and counting
            ' starting at 1. The function itself validates no number.
            Case "posrow"
                Return "Specifies the position of the physical memory in a 'row'. For example, if it takes two 8-bit memory devices to form a 16-bit row, then a value of '2' means that this memory is the second device. 0 is an invalid value for this property."
            Case "poweredon"
                Return aNo
            Case "powermansupport"
                Return "Boolean indicating that the Device can be power managed - ie, put into a power save state. This boolean does not indicate that power management features are currently enabled, or if enabled, what features are supported. Refer to the PowerManagementCapabilities array for this information. If this boolean is false, the integer value 1, for the string, ""Not Supported"", should be the only entry in the PowerManagementCapabilities array."
            ' The longest single-literal entries, such as this one and status, can run past a
            ' hundred words. A fixed-size display needs scrolling or wrapping.
            Case "powercaps"
                Return "Indicates the specific power-related capabilities of the logical device. The array values, 0=""Unknown"", 1=""Not Supported"" and 2=""Disabled"" are self-explanatory. The value, 3=""Enabled"" indicates that the power management features are currently enabled but the exact feature set is unknown or the information is unavailable. ""Power Saving Modes Entered Automatically"" (4) describes that a device can change its power state based on usage or other criteria. ""Power State Settable"" (5) indicates that the SetPowerState method is supported. ""Power Cycling Supported"" (6) indicates that the SetPowerState method can be invoked with the PowerState input variable set to 5 (""Power Cycle""). ""Timed Power On Supported"" (7) indicates that the SetPowerState method can be invoked with the PowerState input variable set to 5 (""Power Cycle"") and the Time parameter set to a specific date and time, or interval, for power-on."
            Case "primary"
                Return aNo
            Case "psamplerate"
                Return "The SampleRate property indicates the rate at which the pointing device is polled for input information."
            Case "psynch"
                Return "The Synch property specifies the length of time after which the next interrupt is assumed to indicate the start of a new device packet (partial packets are discarded). In the event that an interrupt is lost, this allows the pointing device driver to synchronize its internalrepresentation of the packet state with the hardware state."
            Case "quadspeedthreshold"
                Return "The QuadSpeedThreshold property contains the one of two acceleration threshold values.  The system doubles the speed of the pointer movement when the pointer device moves a distance greater than this value.  Since this speed increase occurs after the DoubleSpeedThreshold has been met, pointer effectively moves at four times it original speed."
            Case "registereduser"
                Return aNo
            ' The date layout pattern is only part of the wording. No date is parsed or formatted
            ' by this function.
            Case "releasedate"
                Return "The Release Date property indicates the release date for the device or component in the Coordinated Universal Time (UTC) format of YYYYMMDDHHMMSS.MMMMMM (+/-) OOO."
            ' The key is used with the spelling shown here. Its text and the texts for hotswap and
            ' replace describe one another, so a change to one may need the others checked.
            Case "removeable"
                Return "A physical component is removable if it is designed to be taken in and out of the physical container in which it is normally found, without impairing the function of the overall packaging. A component can still be removable if power must be 'off' in order to perform the removal. If power can be 'on' and the component removed, then the element is removable and can be hot swapped. For example, an upgradeable processor chip is removable."
            Case "replace"
                Return "A physical component is replaceable  if it is possible to replace (FRU or upgrade) the element with a physically different one.  For example, some computer systems allow the main processor chip to be upgraded to one of a higher clock rating. In this case, the processor is said to be replaceable . All removable components are inherently replaceable ."
            Case "ressyspaletteentries"
                Return "The ReservedSystemPaletteEntries property indicates the current number of reserved entries in a system's color table. The operating system may reserve entries to support standard colors for task bars and other desktop display items. If the system is not using a palette, then ReservedSystemPaletteEntries is null.<P>Example: 24."
            Case "sbiosversion"
                Return "The SMBIOSBIOS Version property contains the BIOS version as reported by SMBIOS."
            Case "screenheight"
                Return "The logical height of the display in screen coordinates."
            Case "screenwidth"
                Return "The logical width of the display in screen coordinates."
            ' serialnum returns the placeholder, while sku just below has text.
            Case "serialnum"
                Return aNo
            Case "servicename"
                Return "The ServiceName property indicates the service name of the network adapter. This name is usually shorter that the full product name. " & vbCrLf & "Example: Elnkii."
            Case "sku"
                Return "The stock keeping unit number for this physical element."
            ' The speed text speaks of bits per second, as does the nicmaxspeed text. The function
            ' returns words only and converts no units.
            Case "speed"
                Return "An estimate of the current bandwidth in bits per second. For endpoints which vary in bandwidth or for those where no accurate estimation can be made, this property should contain the nominal bandwidth."
            Case "smbiosmajor"
                Return "The SMBIOSMajorVersion property contains the major SMBIOS version number. This property will be NULL if SMBIOS not found."
            Case "smbiosminor"
                Return "The SMBIOS Minor Version property contains the minor SMBIOS Version number. This property will be NULL if SMBIOS not found."
            ' The value note sits on a line of its own after a single vbCrLf.
            Case "smbiospresent"
                Return "The SMBIOS Present property indicates whether the SMBIOS is available on this computer system." & vbCrLf & "Values: TRUE or FALSE. If TRUE, SMBIOS is on this computer."
            Case "socketdesignation"
                Return "The SocketDesignation property contains the type of chip socket used on the circuit." & vbCrLf & "Example: J202"
            ' specversion, spmajorversion and spminorversion, a run of three keys, all return aNo.
            Case "specversion"
                Return aNo
            Case "spmajorversion"
                Return aNo
            Case "spminorversion"
                Return aNo
            ' The NOTE is set off from the description by a blank line, made by the doubled vbCrLf
            ' pair.
            Case "startupdelay"
                Return "The System Startup Delay property indicates the time to delay before starting the operating system." & vbCrLf & vbCrLf & "NOTE: The SE_SYSTEM_ENVIROMENT_NAME privilege is required on IA64bit machines. This privilege is not required for 32bit machines."
            Case "status"
                Return "The Status property is a string indicating the current status of the object. Various operational and non-operational statuses can be defined. Operational statuses are ""OK"", ""Degraded"" and ""Pred Fail"". ""Pred Fail"" indicates that an element may be functioning properly but predicting a failure in the near future. An example is a SMART-enabled hard drive. Non-operational statuses can also be specified. These are ""Error"", ""Starting"", ""Stopping"" and ""Service"". The latter, ""Service"", could apply during mirror-resilvering of a disk, reload of a user permissions list, or other administrative work. Not all such work is on-line, yet the managed element is neither ""OK"" nor in one of the other states."
            Case "statusinfo"
                Return "StatusInfo is a string indicating whether the logical device is in an enabled (value = 3), disabled (value = 4) or some other (1) or unknown (2) state. If this property does not apply to the logical device, the value, 5 (""Not Applicable""), should be used."""
            Case "syspaletteentries"
                Return "The SystemPaletteEntries property indicates the current number of entries in a system's color table. If the system is not using a palette then SystemPaletteEntries is null.<P>Example: 256"
            ' systype returns the placeholder.
            Case "systype"
                Return aNo
            Case "targetos"
                Return "The TargetOperatingSystem property allows the provider to specify the  operating system environment. The value of this property does not  ensure binary executable.  Two other pieces of information are needed.   First, the version of the OS needs to be specified using the OS  version check. The second piece of information is the architecture the  OS runs on. The combination of these constructs allows the provider to  clearly identify the level of OS required for a particular software  element."""
            ' A single sentence with no line breaks.
            Case "timeoflastreset"
                Return "The Time Of Last Reset property indicates when the network adapter was last reset."
            Case "totalwidth"
                Return "Total width, in bits, of the physical memory, including check or error correction bits. If there are no error correction bits, the value in this property should match that specified for the DataWidth property."
            ' totalphymem has no text, though the neighbouring totalwidth and typedetail entries
            ' do.
            Case "totalphymem"
                Return aNo
            Case "typedetail"
                Return "The TypeDetail property indicates the type of physical memory represented by Win32_PhysicalMemory."
            Case "uniqueid"
                Return "A globally unique identifier for the processor.  This identifier may only be unique within a processor family."
            ' username and version both return the placeholder.
            Case "username"
                Return aNo
            Case "version"
                Return aNo
            Case "videoarchitecture"
                Return "The video architecture.  For example, VGA (value=5) or PC-98 (160) may be specified."
            ' videomode and videomodedesc both return aNo. videoarchitecture and videoproc around
            ' them have text.
            Case "videomode"
                Return aNo
            Case "videomodedesc"
                Return aNo
            Case "videoproc"
                Return "A freeform string containing information about the processor/video controller."
            Case "vidmemtype"
                Return aNo
            ' The last key with its own text. The bit layout is described in words only and is not
            ' decoded here.
            Case "voltcaps"
                Return "The VoltageCaps property specifies the voltage capabilities of the processor. Bits 0-3 of the field represent specific voltages that the processor socket can accept. All other bits should be set to zero. The socket is configurable if multiple bits are being set. For a range of voltages see CurrentVoltage. If the property is NULL, then the voltage capabilities are unknown."
            ' workgroup returns aNo, the same result Case Else would give it.
            Case "workgroup"
                Return aNo
            ' The catch-all that makes every path end in a Return. Any key not listed above,
            ' including a mistyped or wrongly cased one, gets the placeholder rather than an error
            ' or Nothing.
            Case Else
                Return aNo
        End Select
    End Function

End Class
