' Builds a calculation popup menu in AutoCAD through the COM interop API, but only after checking
' values on the local machine. The procedure reads three product values and one host value from
' the registry, reads the serial number of the first physical drive through WMI, and builds the
' menu only when all four tests on these values pass. Building works through variables declared
' outside this procedure: idMenu holds the top-level popup, idSubMenu the submenu being filled,
' and idMenuItem the entry just added. Every entry is appended at Count + 1, so the order of the
' calls is the order the user sees.
Imports System
Imports System.Data
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk.AutoCAD.Interop
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports iDCommand = draleLia.idCommand
Imports iDUtility = draleLia.idUtility

Partial Module idMain
#Region "Programme of Main"
    ''' <summary>
    ''' Returns without building anything and without any message when a check fails; the only
    ''' visible effect of a pass is the new popup and its entries.
    ''' </summary>
    Private Sub idMainCountMenu()
        ' With Resume Next, a statement that raises is skipped and the next one runs. A missing
        ' registry key, a WMI failure or one failing COM call therefore does not stop the rest. If
        ' an AddSubMenu call fails, idSubMenu keeps its previous submenu, and the items that
        ' follow are added there.
        On Error Resume Next
        '------------------------------------
        Dim vSerial As String, vLicense As String, vExpiry As String, vCpuID As String = Nothing
        ' Holds the default value of the JALLEREL\Host key. It is compared as text with the disk
        ' serial read below.
        Dim idHost As String
        '------------------------------------
        vSerial = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "SerialNumber", Nothing)
        ' As with SerialNumber above, a missing key or value yields the default Nothing. VB
        ' compares Nothing as an empty string, so both a missing ProductKey and an empty one fail
        ' the later <> Nothing test. A missing SerialNumber gives Len of 0, which fails the
        ' length-8 test.
        vLicense = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ProductKey", Nothing)
        ' Kept as text and only passed to IsDate. IsDate accepts any string the current culture
        ' can parse as a date, so which stored formats pass depends on the machine's regional
        ' settings.
        vExpiry = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)
        ' The empty value name selects the key's default (unnamed) value.
        idHost = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "", Nothing)
        '-------------------------------------------------------------------------------------------------
        Dim strComputer As String = "winmgmts:{impersonationLevel=impersonate}"
        ' A winmgmts moniker with no machine or namespace connects to WMI on the local machine, in
        ' its default namespace. The impersonate level lets the query run with the caller's
        ' credentials.
        Dim objWMIService As Object = GetObject(strComputer)
        ' VB does not escape backslashes, so the literal holds four backslashes, a dot, two
        ' backslashes and the drive name. WQL treats a backslash as an escape character, so the
        ' filter matches the tag \\.\PHYSICALDRIVE0. The doubled quote marks are VB's way of
        ' putting a quote inside the string.
        Dim objItems As Object = objWMIService.InstancesOf("Win32_PhysicalMedia Where Tag=""\\\\.\\PHYSICALDRIVE0""")
        ' Each returned instance overwrites vCpuID, so with several matches the last one wins.
        ' With no match, vCpuID keeps the Nothing it was declared with.
        For Each objItem In objItems
            ' Upper-casing and trimming make the stored Host value match regardless of the case or
            ' padding the drive reports. For example, a drive reporting "  ab12 " is compared as
            ' "AB12", so the registry must hold exactly "AB12".
            vCpuID = objItem.SerialNumber.ToString.ToUpper.Trim
        Next
        '-------------------------------------------------------------------------------------------------
        If Len(vSerial) = 8 And vLicense <> Nothing And IsDate(vExpiry) And idHost = vCpuID Then
            ' Reached only when the serial is exactly 8 characters, the product key is non-empty,
            ' the expiry text parses as a date and the host value equals the drive serial. VB's
            ' And evaluates all four tests. Menus.Add creates the popup with this label in the
            ' group's Menus collection, and every later top-level append goes through idMenu.
            idMenu = idMenuGroup.Menus.Add("計算圖面")
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "計算工具 ...", "idMainCountToolBar" & Chr(13))
            ' idMenuItem is reassigned by every add, so each HelpString line applies only to the
            ' entry added just before it. Swapping these lines would label the wrong item. Every
            ' entry gets the same idLicenseOrganization text as its help string.
            idMenuItem.HelpString = idLicenseOrganization
            ' Count + 1 appends at the end. After the first entry Count is 1, so this one goes to
            ' index 2 and the separator below to index 3.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "小工具列", "idCountToolBar" & Chr(13))
            ' The macro ends in Chr(13), a carriage return. It acts as Enter on the command line,
            ' so picking the entry runs idCountToolBar without waiting for the user to confirm.
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            '-------------------------------------------------------------------------------------------------
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "計  算  器")
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 區域面積：面域", "idCalcAreaRegion" & Chr(13))
            ' Entries for the submenu use idSubMenu.Count rather than idMenu.Count, so their
            ' positions count within the submenu, which starts from index 1.
            idMenuItem.HelpString = idLicenseOrganization
            ' AddSeparator also returns an item into idMenuItem. It gets no HelpString because the
            ' next add overwrites idMenuItem first.
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 標註長度：公分 cm", "idCalcLDimCM" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            ' Same pattern as the cm entry above; only the label and the command name differ, so
            ' each unit keeps its own command.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 標註長度：公釐 mm", "idCalcLDimMM" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' The three block-counting entries sit between separators and so form their own group
            ' within the calculator submenu.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 圖塊數量：圖塊計算器", "idBlocksManage" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 圖塊數量：選擇圖塊", "idCalcBlocksSelect" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 圖塊數量：全部圖塊", "idCalcBlocksAll" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' After this separator the submenu ends with three polyline and entity entries. Each
            ' runs a distinct command given by its macro.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 區域面積：聚合線", "idCalcAreaPolyline" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 長度面積：聚合線、線、弧、圓、橢圓", "idCalcEntity" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算 圖面座標：聚合線、線、弧、圓、橢圓、點", "idCalcEntityCoordinates" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖面管理 ...", "idDrawManager" & Chr(13))
            ' This is a top-level entry again, since it is added through idMenu after the
            ' calculator submenu was filled.
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            '-------------------------------------------------------------------------------------------------
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "外部圖面")
            ' AddSubMenu above replaced idSubMenu with the new external-drawing submenu, so
            ' entries now go there, while the calculator submenu stays attached to idMenu. The
            ' ampersand marks the access key, so X is underlined in "XA".
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算面積 &XA", "idCountXA" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' Separators between each entry keep these three commands in their own visual groups
            ' within the submenu.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算數量 &XC", "idCountXC" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "計算長度 &XL", "idCountXL" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Back on idMenu: these three area entries follow the external-drawing submenu in the
            ' top-level list. All three use A as their access key letter.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "結構面積 &AS", "idCountAreaS" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "施作面積 &AW", "idCountAreaW" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "自定面積 &AD", "idCountAreaD" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "結構牆柱 &A01", "idCountA01" & Chr(13))
            ' The A-numbered entries form a sequence from A01 to A16, each running the matching
            ' idCountA command. The separators only split them into visual groups.
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隔  間  牆 &A02", "idCountA02" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "結構設施 &A03", "idCountA03" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電梯樓梯 &A04", "idCountA04" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "屋簷牆台 &A05", "idCountA05" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' The padding spaces in the label align it visually with the four-character labels;
            ' they do not affect the command.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門        扇 &A06", "idCountA06" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗        戶 &A07", "idCountA07" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' A08 to A14 here run the idCountA commands. The reference submenu further down
            ' repeats the same labels with different commands.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱造型 &A08", "idCountA08" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "壁面造型 &A09", "idCountA09" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "固定傢俱 &A10", "idCountA10" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "系統傢俱 &A11", "idCountA11" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "活動傢俱 &A12", "idCountA12" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "辦公傢俱 &A13", "idCountA13" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "飾品器材 &A14", "idCountA14" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "裝飾圖案 &A15", "idCountA15" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Single-entry group: A16 stands alone between separators.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地        坪 &A16", "idCountA16" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' B is the access key here and also in the reference submenu, where the same label
            ' runs idCountRefB instead.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花配置 &B", "idCountB" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Third submenu: equipment entries E to R, appended through the reassigned idSubMenu.
            ' The separators inside it split them into groups of five, five, two and one.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "設        備")
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idCountE" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idCountF" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idCountG" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idCountH" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idCountI" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idCountJ" & Chr(13))
            ' Second group of five equipment entries, J to N, after the submenu separator.
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idCountK" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idCountL" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idCountM" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idCountN" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' Signage entries O and P form their own group inside the equipment submenu.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idCountO" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idCountP" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' R closes the equipment submenu; the next separator goes back to idMenu.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idCountR" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' A top-level entry appended after the equipment submenu, between two separators.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "立面大樣 &YZ", "idCountYZ" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' The reference submenu repeats labels from the main list (A08 to A14, B and E to R),
            ' but each macro names an idCountRef command. Identical labels therefore run different
            ' commands, and editing an entry here does not change its top-level counterpart.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樑柱造型 &A08", "idCountRefA08" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "壁面造型 &A09", "idCountRefA09" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' Same grouping as the top-level A10 and A11 pair, but running the reference commands.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "固定傢俱 &A10", "idCountRefA10" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統傢俱 &A11", "idCountRefA11" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動傢俱 &A12", "idCountRefA12" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公傢俱 &A13", "idCountRefA13" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品器材 &A14", "idCountRefA14" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' B reappears here as a single-entry group between separators.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idCountRefB" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' The reference equipment entries are flattened into this submenu rather than nested
            ' in their own submenu, as they are at the top level.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idCountRefE" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idCountRefF" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idCountRefG" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idCountRefH" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idCountRefI" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idCountRefJ" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idCountRefK" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idCountRefL" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idCountRefM" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idCountRefN" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' O and P again form a two-entry group, as in the equipment submenu.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idCountRefO" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idCountRefP" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idCountRefR" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' Labels without an ampersand get no access key; this and the following reference
            ' entries can only be picked by pointer or arrow keys.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idCountRefShowNo" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idCountRefD3" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' The two hatch entries are a pair: one runs idCountRefHatch and the next runs
            ' idCountRefHatchOff.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idCountRefHatch" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idCountRefHatchOff" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
            '-------------------------------------------------------------------------------------------------
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Uses idMenu.Count, so this entry is appended to the top level after the reference
            ' submenu and becomes the last item of the popup.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示全部", "idCountShowAll" & Chr(13))
            idMenuItem.HelpString = idLicenseOrganization
        End If
    End Sub
#End Region
End Module
