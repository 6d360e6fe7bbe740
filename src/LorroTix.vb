''' <summary>
''' Maps dialler model codes to display text, icons, product pictures, line-type flags and the
''' ILorroTix implementation that handles each model, and reads a client account number from a
''' product table. Every function is Shared and keeps no state; each one is a Select Case over
''' ProductModels or its raw Integer value. A caller typically takes a code from
''' getProductsAvailable or from storage, asks getProductClass for a handler, and asks the other
''' functions for pictures, labels and line types. Each lookup keeps its own list of models, so a
''' model reaches only the functions whose cases name it. Unmatched codes fall through to Nothing,
''' False or "Unknown".
''' </summary>
Public Class LorroTix

    ''' <summary>
    ''' Numeric codes for each dialler model. ProductTypeText matches these codes by literal number,
    ''' not by member, so renumbering or adding a member also means updating its case there. The
    ''' numbering has gaps, such as 4, 5, 7 and 85, so a code cannot be assumed
    ''' valid just because it lies between two members.
    ''' </summary>
    Enum ProductModels
        ''' <summary>
        ''' Zero is the default model returned by getDefaultProductModel. NoProduct and x_NotSet
        ''' below share this value, so any Select Case that matches one of the three matches all of
        ''' them.
        ''' </summary>
        Unknown = 0
        NoProduct = Unknown
        x_NotSet = Unknown
        SecurityGuard2 = 1
        MediAlarm2 = 2
        ProLXDialler8Zone = 3
        ProLXSiu8Zone = 6
        ProLXDialler24Zone = 9
        UniversalMediAlarm0 = 11
        ProLXSiu24Zone = 12
        SG2RadioDialler = 13
        SafewatchAlarmPanel = 14
        D8 = 16
        UniversalMediAlarm = 17
        SG3RadioDialler = 18
        UniversalRadioDialler = 19
        D24 = 20
        MediAlarm3ContactID = 21
        D16 = 22
        D8Version4 = 23
        R8 = 24
        OEMZensavioDialler = 25
        MediAlarm3Ademco = 26
        MediAlarm3BritishDTMF = 27
        R16 = 28
        R8Version2 = 29
        D8Version5 = 30
        D16Version5 = 31
        MelnoLixSecurityAlarm = 32
        MelnoLixMedicalAlarm = 33
        MelnoLixBritishDTMF = 34
        R8CBus = 35
        R16CBus = 36
        D16xCBus = 37
        Eco8x = 38
        ElkM1CBus = 39
        ZensavioMedicalAlarmAdemcoV4 = 40
        ZensavioMedicalAlarmContactIDV4 = 41
        MelnoLixMedicalAlarmContactIDV4 = 42
        MelnoLixMedicalAlarmBritishDTMFV4 = 43
        PrirenoMedicalAlarmAdemcoV4 = 44
        ZensavioMedicalAlarmBritishDTMFV4 = 45
        ZensavioMedicalAlarmCellularAdemcoV4 = 46
        ZensavioMedicalAlarmCellularContactIDV4 = 47
        MelnoLixMedicalAlarmCellularContactIDV4 = 48
        MelnoLixMedicalAlarmCellularBritishDTMFV4 = 49
        PrirenoMedicalAlarmCellularAdemcoV4 = 50
        ZensavioMedicalAlarmCellularBritishDTMFV4 = 51

        ''' <summary>
        ''' Codes 52 to 57 are matched by no Select Case in this class. Every lookup returns its
        ''' fallback for them: Nothing, False or "Unknown".
        ''' </summary>
        ZensavioMedicalAlarmBlueToothAdemcoV4 = 52
        ZensavioMedicalAlarmBlueToothContactIDV4 = 53
        MelnoLixMedicalAlarmBlueToothContactIDV4 = 54
        MelnoLixMedicalAlarmBlueToothBritishDTMFV4 = 55
        PrirenoMedicalAlarmBlueToothAdemcoV4 = 56
        ZensavioMedicalAlarmBlueToothBritishDTMFV4 = 57

        ''' <summary>
        ''' Codes 58 to 63 are reached only through the inclusive range in getProductClass, which
        ''' maps them to clsMedicalAlarmV4. The icon, image, line-type and text lookups all fall
        ''' through for them.
        ''' </summary>
        ZensavioMedicalAlarmCellExpandV4 = 58
        MelnoLixMedicalAlarmCellExpandV4 = 59
        ZensavioMedicalAlarmCellExpandContactIDV4 = 60
        MelnoLixMedicalAlarmCellExpandContactIDV4 = 61
        ZensavioMedicalAlarmCellExpandBritishDTMFV4 = 62
        MelnoLixMedicalAlarmCellExpandBritishDTMFV4 = 63

        ZensavioMediMinderAdemco = 64
        ZensavioMediMinderContactID = 65
        ZensavioMediMinderBritishDTMF = 66
        ''' <summary>
        ''' This alias has the value 64, so once stored as a number it cannot be told apart from
        ''' ZensavioMediMinderAdemco. Every function here treats it exactly as that model.
        ''' </summary>
        ZensavioMediMinderAustralia = ZensavioMediMinderAdemco
        ZensavioMedicalAlarm2WayAdemcoV4 = 67
        ''' <summary>
        ''' This alias equals 67, so it picks up the Ademco 2 Way handling in every Select Case.
        ''' </summary>
        ZensavioMedicalAlarm2WayV4 = ZensavioMedicalAlarm2WayAdemcoV4
        ZensavioMedicalAlarm2WayContactIDV4 = 68
        MelnoLixMedicalAlarm2WayContactIDV4 = 69
        MelnoLixMedicalAlarm2WayBritishDTMFV4 = 70
        PrirenoMedicalAlarm2WayAdemcoV4 = 71
        ''' <summary>
        ''' This alias equals 71, the Prireno code, so ProductTypeText(71) returns the Prireno label
        ''' even when a value was set through this MelnoLix name.
        ''' </summary>
        MelnoLixMedicalAlarm2WayV4 = PrirenoMedicalAlarm2WayAdemcoV4
        ZensavioMedicalAlarm2WayBritishDTMFV4 = 72


        ZensavioMedicalAlarmCellularPSTNAdemcoV4 = 73
        ZensavioMedicalAlarmCellularPSTNContactIDV4 = 74
        MelnoLixMedicalAlarmCellularPSTNContactIDV4 = 75
        MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4 = 76
        PrirenoMedicalAlarmCellularPSTNAdemcoV4 = 77
        ZensavioMedicalAlarmCellularPSTNBritishDTMFV4 = 78

        ZensavioMedicalAlarmBlueToothExpandV4 = 79
        MelnoLixMedicalAlarmBlueToothExpandV4 = 80
        ZensavioMedicalAlarmBlueToothExpandContactIDV4 = 81
        MelnoLixMedicalAlarmBlueToothExpandContactIDV4 = 82
        ZensavioMedicalAlarmBlueToothExpandBritishDTMFV4 = 83
        MelnoLixMedicalAlarmBlueToothExpandBritishDTMFV4 = 84

        ''' <summary>
        ''' This group starts at 86; code 85 is unused.
        ''' </summary>
        ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco = 86
        ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID = 87
        MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID = 88
        MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF = 89
        PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco = 90
        ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF = 91

        ZensavioMediMinderGuardian2_Ademco = 92
        ZensavioMediMinderGuardian2_ContactID = 93
        ''' <summary>
        ''' Three aliases share the two Guardian MKII codes. ZensavioMediMinder2 and MediMinder3 are
        ''' both 92, and MediMinder3G is 93.
        ''' </summary>
        ZensavioMediMinder2 = ZensavioMediMinderGuardian2_Ademco
        MediMinder3 = ZensavioMediMinderGuardian2_Ademco
        MediMinder3G = ZensavioMediMinderGuardian2_ContactID

        ZensavioMediGuardian_Ademco = 94
        ZensavioMediGuardian_ContactID = 95
        MediGuardian = ZensavioMediGuardian_Ademco
        MediGuardianFlash = ZensavioMediGuardian_ContactID

        ''' <summary>
        ''' Codes 97 and 98 are matched by no lookup in this class, and 96 is unused.
        ''' </summary>
        ZensavioMediNetwork_Medi = 97
        ZensavioMediNetwork_Security = 98

        ''' <summary>
        ''' Like the CellExpand group, codes 99 to 104 are reached only through the inclusive range
        ''' in getProductClass.
        ''' </summary>
        ZensavioMedicalAlarm2WayExpandV4 = 99
        MelnoLixMedicalAlarm2WayExpandV4 = 100
        ZensavioMedicalAlarm2WayExpandContactIDV4 = 101
        MelnoLixMedicalAlarm2WayExpandContactIDV4 = 102
        ZensavioMedicalAlarm2WayExpandBritishDTMFV4 = 103
        MelnoLixMedicalAlarm2WayExpandBritishDTMFV4 = 104

        ''' <summary>
        ''' The 4G pair starts at 106; code 105 is unused.
        ''' </summary>
        ZensavioMediMinder_4G_Medi = 106
        ZensavioMediMinder_4G_Security = 107
    End Enum

    ''' <summary>
    ''' The underlying type is Byte, so every value must lie between 0 and 255. Detector and key
    ''' types occupy 1 to 9, and the special codes sit at 250 and above.
    ''' </summary>
    Enum ZENRITRODeviceType As Byte
        ''' <summary>
        ''' Unknown Detector
        ''' </summary>
        Unknown = 0
        ''' <summary>
        ''' Values 1 to 9 are consecutive here, unlike the model codes.
        ''' </summary>
        RadioPIR = 1
        DualPIR = 2
        RadioReedSwitch = 3
        RadioSmokeDetector = 4
        RadioKey3Button = 5
        RadioDialler = 6
        RadioPanicButton = 7
        ''' <summary>
        ''' 4 Button Remote
        ''' </summary>
        RadioKey4Button = 8
        DementiaKey = 9
        ''' <summary>
        ''' Unknown Key
        ''' </summary>
        UndefinedKey = 250
        ''' <summary>
        ''' Unknown detector
        ''' </summary>
        UndefinedDetector = 251
        ''' <summary>
        ''' Digital Keypad Code
        ''' </summary>
        KeypadCode = 254
        ''' <summary>
        ''' 255 is the largest value a Byte can hold, so no member can be added above it.
        ''' </summary>
        EraseDevice = 255
    End Enum

    ''' <summary>
    ''' These members take the default Integer underlying type, which is why NoDataType can hold
    ''' &amp;HFFFF.
    ''' </summary>
    Enum ProductDataTypes
        Size = 0
        ProductModel = 1
        ProgramOptionsData = 2
        EventsHistoryData = 3
        ProductStatus = 4
        ProductTime = 5
        Output = 6
        EventsTime = 7
        SmartHouseControlCommand = 8
        KeypadCommand = 9

        ''' <summary>
        ''' &amp;HFFFF is 65535, well outside the 0 to 9 range of the real data types, so it cannot
        ''' collide with one of them.
        ''' </summary>
        NoDataType = &HFFFF
    End Enum

    ''' <summary>
    ''' The page selector uses values 0 to 2.
    ''' </summary>
    Enum PagesToShow
        FirstPage = 0
        CurrentPage = 1
        EventsPage = 2
    End Enum

    ''' <summary>
    ''' All other members are Shared, so an instance carries no data.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Unknown is 0. ProductTypeText turns it into "Unknown", getProductClass returns Nothing for
    ''' it, and it is the first entry of getProductsAvailable.
    ''' </summary>
    Public Shared Function getDefaultProductModel() As ProductModels

        Return ProductModels.Unknown

    End Function

    ''' <summary>
    ''' Returns a small icon for the handheld and medical models only. Codes not named in a case,
    ''' such as the D and R panels, the Expand and BlueTooth groups and Unknown, fall through to
    ''' Nothing, so callers must allow for a missing picture.
    ''' </summary>
    Public Shared Function getProductIcon50(ProductModel As ProductModels) As Bitmap

        Select Case ProductModel
            Case ProductModels.ZensavioMediMinderAdemco, ProductModels.ZensavioMediMinderContactID, ProductModels.ZensavioMediMinderBritishDTMF
                ' MediMinder codes 64 to 66 use this icon, and so do the 4G codes 106 and 107
                ' further down.
                Return My.Resources.MediMinder50H
            ' The Guardian MKII pair (92, 93) and the Medi Guardian pair (94, 95) share one icon
            ' here, although getImageProduct gives the two pairs different pictures.
            Case ProductModels.ZensavioMediMinderGuardian2_Ademco, ProductModels.ZensavioMediMinderGuardian2_ContactID,
                ProductModels.ZensavioMediGuardian_Ademco, ProductModels.ZensavioMediGuardian_ContactID
                Return My.Resources.MediGuardian73x50
            ' This case covers the plain, Cellular, 2 Way, Cellular/PSTN and 2 Way Cellular/PSTN
            ' V4 groups (codes 40 to 51, 67 to 78 and 86 to 91). It does not cover the Expand or
            ' BlueTooth groups.
            Case ProductModels.ZensavioMedicalAlarmAdemcoV4, ProductModels.ZensavioMedicalAlarmContactIDV4, ProductModels.MelnoLixMedicalAlarmContactIDV4,
                ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, ProductModels.PrirenoMedicalAlarmAdemcoV4, ProductModels.ZensavioMedicalAlarmBritishDTMFV4, ProductModels.ZensavioMedicalAlarmCellularAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4, ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayContactIDV4, ProductModels.MelnoLixMedicalAlarm2WayContactIDV4,
                ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4, ProductModels.PrirenoMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4, ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4,
                ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco,
                ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF,
                ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF

                Return My.Resources.MediAlarmV4_50H
            Case ProductModels.MediAlarm3ContactID,
                ProductModels.MediAlarm3Ademco,
                ProductModels.MediAlarm3BritishDTMF
                Return My.Resources.MediAlarmV3_50H
            Case ProductModels.MelnoLixSecurityAlarm,
                ProductModels.MelnoLixMedicalAlarm,
                ProductModels.MelnoLixBritishDTMF
                Return My.Resources.MelnoLixMediCall50H
            ' The 4G pair reuses the MediMinder icon from the first case rather than having its
            ' own resource.
            Case ProductModels.ZensavioMediMinder_4G_Medi, ProductModels.ZensavioMediMinder_4G_Security
                Return My.Resources.MediMinder50H
        End Select

        ' This return is reached whenever no case matched, including for code 0.
        Return Nothing

    End Function

    ''' <summary>
    ''' Returns a larger product picture. The panel models load an embedded file, while the medical
    ''' models read a My.Resources property. Unlisted codes give Nothing.
    ''' </summary>
    Public Shared Function getImageProduct(intProductNumber As ProductModels) As Image

        Select Case intProductNumber

            Case ProductModels.D8Version4

                ' New Bitmap(Type, String) looks up a manifest resource in the assembly of
                ' MainForm's type, scoped to that type's namespace. If the file is not embedded
                ' under that name, the constructor throws ArgumentException instead of returning
                ' Nothing. Only D8Version4 (23) reaches this file; D8 (16) and D8Version5 (30)
                ' fall to Case Else.
                Return New Bitmap(MainForm.GetType(), "D8.jpg")

            Case ProductModels.D16

                Return New Bitmap(MainForm.GetType(), "D16.jpg")

            Case ProductModels.D16xCBus

                Return New Bitmap(MainForm.GetType(), "D16x.jpg")

            Case ProductModels.D24

                Return New Bitmap(MainForm.GetType(), "D24.jpg")

            Case ProductModels.Eco8x

                Return New Bitmap(MainForm.GetType(), "Eco8x KP.png")

            ' All four R models, including the 16-input and C-Bus variants, share the one R8
            ' picture.
            Case ProductModels.R16, ProductModels.R8, ProductModels.R8CBus, ProductModels.R16CBus

                Return New Bitmap(MainForm.GetType(), "R8.jpg")


            ' From here on the pictures come from My.Resources properties rather than file names,
            ' so a missing image shows up when the project is built instead of as an exception at
            ' run time.
            Case ProductModels.MediAlarm3BritishDTMF, ProductModels.MediAlarm3ContactID, ProductModels.MediAlarm3Ademco

                Return My.Resources.MediAlarmV3_200

            ' Only the six plain V4 codes, 40 to 45, get this picture. The cellular and two-way
            ' variants have their own cases below.
            Case ProductModels.ZensavioMedicalAlarmAdemcoV4, ProductModels.ZensavioMedicalAlarmContactIDV4,
                ProductModels.MelnoLixMedicalAlarmContactIDV4,
                ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, ProductModels.PrirenoMedicalAlarmAdemcoV4,
                ProductModels.ZensavioMedicalAlarmBritishDTMFV4

                Return My.Resources.MediAlarmV4_200

            ' Cellular-only codes (46 to 51) and Cellular/PSTN codes (73 to 78) share one picture.
            Case ProductModels.ZensavioMedicalAlarmCellularAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularContactIDV4,
                ProductModels.MelnoLixMedicalAlarmCellularContactIDV4,
                ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4, ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4,
                ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4

                Return My.Resources.MediAlarmV4Cellular200

            Case ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayContactIDV4,
                ProductModels.MelnoLixMedicalAlarm2WayContactIDV4,
                ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4, ProductModels.PrirenoMedicalAlarm2WayAdemcoV4,
                ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4

                Return My.Resources.MediAlarmV4TwoWay200

            Case ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID,
                ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF,
                ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF

                Return My.Resources.MediAlarmV4TwoWayCellular200


            Case ProductModels.ZensavioMediMinderAdemco, ProductModels.ZensavioMediMinderContactID,
                ProductModels.ZensavioMediMinderBritishDTMF

                Return My.Resources.MediMinder200
            Case ProductModels.ZensavioMediGuardian_Ademco, ProductModels.ZensavioMediGuardian_ContactID

                Return My.Resources.MediGuardian200x138

            ' The Guardian MKII pair returns the same image as the 4G pair in the next case.
            Case ProductModels.ZensavioMediMinderGuardian2_Ademco, ProductModels.ZensavioMediMinderGuardian2_ContactID

                Return My.Resources.ZensavioMediMinder4G102x198

            Case ProductModels.ZensavioMediMinder_4G_Medi, ProductModels.ZensavioMediMinder_4G_Security
                Return My.Resources.ZensavioMediMinder4G102x198

            ' This branch covers code 0, the older dialler codes, the Expand and BlueTooth groups
            ' and any unassigned number.
            Case Else

                Return Nothing

        End Select


    End Function

    ''' <summary>
    ''' Returns List of Products available for download
    ''' </summary>
    Public Shared Function getProductsAvailable() As List(Of KeyValuePair(Of Integer, String))

        ' Builds the model list offered for download. Keys are the ProductModels codes widened to
        ' Integer, and values are the display labels. Only models added here can be chosen, so the
        ' MelnoLix and Prireno variants are not offered even though the other methods handle them.
        Dim list As New List(Of KeyValuePair(Of Integer, String))

        'add unknow (default)
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.Unknown, "Unknown"))

        ' After Unknown at index 0, entries are added from the highest label prefix, "10a", down
        ' to "1c", so a list bound to this without sorting shows the newest groups first. Each
        ' ProductModels value widens implicitly to the Integer key.
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinder_4G_Medi, "10a. MediMinder MKII 4G+PSTN - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinder_4G_Security, "10b. MediMinder MKII 4G+PSTN - CONTACT ID"))

        ' Codes 92 and 93 are labelled as Guardian MKII. getProductClass sends them to
        ' clsMediMinder2, while the 8a/8b Guardian codes below go to clsMediMinder.
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinderGuardian2_Ademco, "9a. Medi-Minder Guardian MKII 4G - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinderGuardian2_ContactID, "9b. Medi-Minder Guardian MKII 4G - CONTACT ID"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediGuardian_Ademco, "8a. Medi-Minder Guardian - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediGuardian_ContactID, "8b. Medi-Minder Guardian - CONTACT ID"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinderAdemco, "7a. MediMinder - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinderContactID, "7b. MediMinder - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMediMinderBritishDTMF, "7c. MediMinder - BRITISH DTMF"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco, "6a. Medi-Link 2 Way - Cellular/PSTN - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID, "6b. Medi-Link 2 Way - Cellular/PSTN - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF, "6c. Medi-Link 2 Way - Cellular/PSTN - BRITISH DTMF"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, "5a. Medi-Link 2 Way - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarm2WayContactIDV4, "5b. Medi-Link 2 Way - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4, "5c. Medi-Link 2 Way - BRITISH DTMF"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, "4a. Medi-Link Cellular/PSTN - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4, "4b. Medi-Link Cellular/PSTN - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4, "4c. Medi-Link Cellular/PSTN - BRITISH DTMF"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmCellularAdemcoV4, "3a. Medi-Link Cellular - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmCellularContactIDV4, "3b. Medi-Link Cellular - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4, "3c. Medi-Link Cellular - BRITISH DTMF"))

        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmAdemcoV4, "2a. Medi-Link - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmContactIDV4, "2b. Medi-Link - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.ZensavioMedicalAlarmBritishDTMFV4, "2c. Medi-Link - BRITISH DTMF"))

        ' The Medi-Call entries are the only pre-V4 models on offer; they map to MediAlarm3 codes
        ' 26, 21 and 27.
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.MediAlarm3Ademco, "1a. Medi-Call - ADEMCO"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.MediAlarm3ContactID, "1b. Medi-Call - CONTACT ID"))
        list.Add(New KeyValuePair(Of Integer, String)(ProductModels.MediAlarm3BritishDTMF, "1c. Medi-Call - BRITISH DTMF"))

        Return list

    End Function

    ''' <summary>
    ''' Returns a product class using the Product Number
    ''' </summary>
    Public Shared Function getProductClass(PanelType As ProductModels) As ILorroTix

        ' Each branch creates a new handler instance, so two calls never share an object. The
        ' caller decides what the returned ILorroTix does next.
        Select Case PanelType

            Case ProductModels.MediAlarm3ContactID, ProductModels.MediAlarm3Ademco, ProductModels.MediAlarm3BritishDTMF

                Return New clsMediCall

            Case ProductModels.MelnoLixSecurityAlarm, ProductModels.MelnoLixMedicalAlarm, ProductModels.MelnoLixBritishDTMF

                Return New clsMelnoLixMediV1

            ' The three "To" ranges are inclusive numeric ranges: 58 to 63, 79 to 84 and 99 to
            ' 104. Any member later given a value inside one of these spans is sent to
            ' clsMedicalAlarmV4 without being named here.
            Case ProductModels.ZensavioMedicalAlarmAdemcoV4, ProductModels.ZensavioMedicalAlarmContactIDV4,
                    ProductModels.MelnoLixMedicalAlarmContactIDV4,
                    ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, ProductModels.PrirenoMedicalAlarmAdemcoV4,
                    ProductModels.ZensavioMedicalAlarmBritishDTMFV4, ProductModels.ZensavioMedicalAlarmCellularAdemcoV4,
                    ProductModels.ZensavioMedicalAlarmCellularContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularContactIDV4,
                    ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularAdemcoV4,
                    ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4, ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayContactIDV4, ProductModels.MelnoLixMedicalAlarm2WayContactIDV4,
                    ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4, ProductModels.PrirenoMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4, ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4,
                    ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco,
                    ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF,
                    ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF,
                    ProductModels.ZensavioMedicalAlarmCellExpandV4 To ProductModels.MelnoLixMedicalAlarmCellExpandBritishDTMFV4,
                    ProductModels.ZensavioMedicalAlarmBlueToothExpandV4 To ProductModels.MelnoLixMedicalAlarmBlueToothExpandBritishDTMFV4,
                    ProductModels.ZensavioMedicalAlarm2WayExpandV4 To ProductModels.MelnoLixMedicalAlarm2WayExpandBritishDTMFV4

                Return New clsMedicalAlarmV4
            ' The Medi Guardian pair (94, 95) shares the handler of MediMinder codes 64 to 66, not
            ' the Guardian MKII handler in the next case.
            Case ProductModels.ZensavioMediMinderAdemco, ProductModels.ZensavioMediMinderContactID,
                ProductModels.ZensavioMediMinderBritishDTMF,
                ProductModels.ZensavioMediGuardian_Ademco, ProductModels.ZensavioMediGuardian_ContactID

                Return New clsMediMinder

            Case ProductModels.ZensavioMediMinderGuardian2_Ademco, ProductModels.ZensavioMediMinderGuardian2_ContactID

                Return New clsMediMinder2

            Case ProductModels.ZensavioMediMinder_4G_Medi, ProductModels.ZensavioMediMinder_4G_Security

                Return New clsMediMinder4G

        End Select

        ' Nothing is returned for Unknown, the D and R panels, the older diallers, the BlueTooth
        ' group 52 to 57 and codes 97 and 98. Callers must check for Nothing before using the
        ' result.
        Return Nothing

    End Function



    ''' <summary>
    ''' Returns the Client Account NumberName or "0000" if none found
    ''' </summary>
    Public Shared Function getClientAccountNumber(ByVal CustomerID As Integer, ByVal ProductTable As String, ByVal ClientAccountField As String) As String
        ' The customer ID is passed to the read as its decimal string. Example: 42 becomes "42".
        Dim accountNumber As String

        accountNumber = clsDatabase.ReadDatabaseField(ProductTable, ClientAccountField, CustomerID.ToString).ToString

        ' "0000" is substituted only when the converted value is Nothing. Any other string,
        ' including an empty one, is returned as read.
        If accountNumber Is Nothing Then
            accountNumber = "0000"
        End If

        Return accountNumber

    End Function

    ''' <summary>
    ''' Returns True for the Medi-Call and MelnoLix V1 models, the plain, Cellular, 2 Way and
    ''' Cellular/PSTN V4 groups, MediMinder 64 to 66 and the 4G pair. It returns False for the
    ''' Guardian codes 92 to 95, every Expand and BlueTooth code, the panels and Unknown.
    ''' </summary>
    Public Shared Function hasPSTNLine(ByVal ProductModel As ProductModels) As Boolean

        Select Case ProductModel
            ' A model can appear here and in hasCellular at the same time. For example,
            ' ZensavioMedicalAlarmCellularPSTNAdemcoV4 (73) is listed in both.
            Case ProductModels.MediAlarm3ContactID,
                ProductModels.MediAlarm3Ademco,
                ProductModels.MediAlarm3BritishDTMF,
                ProductModels.MelnoLixSecurityAlarm,
                ProductModels.MelnoLixMedicalAlarm,
                ProductModels.MelnoLixBritishDTMF,
                ProductModels.ZensavioMedicalAlarmAdemcoV4, ProductModels.ZensavioMedicalAlarmContactIDV4,
                ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, ProductModels.PrirenoMedicalAlarmAdemcoV4,
                ProductModels.ZensavioMedicalAlarmBritishDTMFV4, ProductModels.ZensavioMedicalAlarmCellularAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4,
                ProductModels.PrirenoMedicalAlarmCellularAdemcoV4, ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4,
                ProductModels.ZensavioMediMinderAdemco, ProductModels.ZensavioMediMinderContactID, ProductModels.ZensavioMediMinderBritishDTMF,
                ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayContactIDV4, ProductModels.PrirenoMedicalAlarm2WayAdemcoV4, ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4,
                ProductModels.MelnoLixMedicalAlarmContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularContactIDV4, ProductModels.MelnoLixMedicalAlarm2WayContactIDV4, ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4,
                ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4, ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4,
                ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4,
                ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF, ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco,
                ProductModels.ZensavioMediMinder_4G_Medi, ProductModels.ZensavioMediMinder_4G_Security,
                ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF

                Return True

            Case Else

                Return False

        End Select

    End Function

    ''' <summary>
    ''' Returns True only for MediMinder 64 to 66, the Guardian MKII pair, the 4G pair and the
    ''' Cellular/PSTN codes 73 to 78 and 86 to 91. The Cellular-only codes 46 to 51 are not listed,
    ''' so for them hasCellular returns False while hasPSTNLine returns True.
    ''' </summary>
    Public Shared Function hasCellular(ByVal ProductModel As ProductModels) As Boolean

        Select Case ProductModel
            ' MediMinder 64 to 66 and the 4G pair appear here and in hasPSTNLine, so both flags
            ' are True for them. The Guardian MKII pair (92, 93) is True only here.
            Case ProductModels.ZensavioMediMinderAdemco, ProductModels.ZensavioMediMinderContactID, ProductModels.ZensavioMediMinderBritishDTMF,
                ProductModels.ZensavioMediMinderGuardian2_Ademco, ProductModels.ZensavioMediMinderGuardian2_ContactID,
                ProductModels.ZensavioMediMinder_4G_Medi, ProductModels.ZensavioMediMinder_4G_Security,
                ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4, ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4,
                ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4,
                ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID,
                ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF,
                ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco, ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF

                Return True

            Case Else

                Return False

        End Select

    End Function

    ''' <summary>
    ''' Takes a plain Integer, so a stored code can be passed without casting, and a ProductModels
    ''' value widens to it implicitly. Cases are literal numbers, so renaming a member does not
    ''' change a label but renumbering one does.
    ''' </summary>
    Public Shared Function ProductTypeText(ByVal ProductType As Integer) As String

        ' Case lines are not in numeric order (for example 33 before 32, and 45 before 44).
        ' Because every number appears in exactly one case, the order does not change the result.
        Select Case ProductType

            Case 1 : Return "SG2"

            Case 2 : Return "Medi Alarm 2"

            Case 3 : Return "Pro-LX Dialler 8 Zone"

            Case 6 : Return "Pro-LX SIU 8 Zone"

            Case 9 : Return "Pro-LX Dialler 24 Zone"

            ' Codes 11 and 17 return the same label, so the text alone cannot tell the two models
            ' apart.
            Case 11 : Return "Universal Medi Alarm"

            Case 12 : Return "Pro-LX SIU 24 Zone"

            Case 13 : Return "SG2 Radio Dialler"

            Case 14 : Return "Safewatch Alarm Panel"

            Case 16 : Return "D8"

            Case 17 : Return "Universal Medi Alarm"

            Case 18 : Return "SG3 Radio Dialler"

            Case 19 : Return "Universal Radio Dialler"

            Case 20 : Return "D24"

            Case 21 : Return "Zensavio Medi-Call - CONTACT ID"

            ' Pairs 22/31, 23/30 and 24/29 each share a label, and code 16 also returns "D8". A
            ' label therefore does not identify the version; use the number itself for that.
            Case 22, 31 : Return "D16"

            Case 23, 30 : Return "D8"

            Case 24, 29 : Return "R8"

            Case 25 : Return "OEM Zensavio Dialler"

            Case 26 : Return "Zensavio Medi-Call - ADEMCO"

            Case 27 : Return "Zensavio Medi-Call - BRITISH DTMF"

            Case 28 : Return "R16"

            ' Code 33 (MelnoLixMedicalAlarm) returns the ADEMCO label, and code 32
            ' (MelnoLixSecurityAlarm) returns the CONTACT ID DTMF label.
            Case 33 : Return "MelnoLix Medi-Call - ADEMCO"

            Case 32 : Return "MelnoLix Medi-Call - CONTACT ID DTMF"

            Case 34 : Return "MelnoLix Medi-Call - BRITISH DTMF"

            Case 37 : Return "D16x C-Bus"

            Case 35 : Return "R8 C-Bus"

            Case 36 : Return "R16 C-Bus"

            Case 38 : Return "ECO8x"

            Case 39 : Return "Elk M1 CBus"


            Case 40 : Return "Zensavio Medi-Link - ADEMCO"

            Case 41 : Return "Zensavio Medi-Link - CONTACT ID"

            Case 42 : Return "MelnoLix Medi-Link - CONTACT ID"

            Case 45 : Return "Zensavio Medi-Link - BRITISH DTMF"

            Case 44 : Return "Prireno Medi-Link - ADEMCO"

            Case 43 : Return "MelnoLix Medi-Link - BRITISH DTMF"


            Case 46 : Return "Zensavio Medi-Link Cellular - ADEMCO"

            Case 47 : Return "Zensavio Medi-Link Cellular - CONTACT ID"

            Case 51 : Return "Zensavio Medi-Link Cellular - BRITISH DTMF"

            Case 48 : Return "MelnoLix Medi-Link Cellular - CONTACT ID"

            Case 49 : Return "MelnoLix Medi-Link Cellular - BRITISH DTMF"

            Case 50 : Return "Prireno Medi-Link Cellular - ADEMCO"

            ' Codes 52 to 63 have no case and return "Unknown". The text jumps straight from the
            ' Cellular group to MediMinder 64.
            Case 64 : Return "Zensavio MediMinder - ADEMCO"

            Case 65 : Return "Zensavio MediMinder - CONTACT ID"

            Case 66 : Return "Zensavio MediMinder - BRITISH DTMF"

            Case 67 : Return "Zensavio Medi-Link 2 Way - ADEMCO"

            Case 68 : Return "Zensavio Medi-Link 2 Way - CONTACT ID"

            Case 69 : Return "MelnoLix Medi-Link 2 Way - CONTACT ID"

            Case 70 : Return "MelnoLix Medi-Link 2 Way - BRITISH DTMF"

            Case 72 : Return "Zensavio Medi-Link 2 Way - BRITISH DTMF"

            Case 71 : Return "Prireno Medi-Link 2 Way - ADEMCO"


            Case 73 : Return "Zensavio Medi-Link Cellular/PSTN - ADEMCO"

            Case 74 : Return "Zensavio Medi-Link Cellular/PSTN - CONTACT ID"

            Case 75 : Return "MelnoLix Medi-Link Cellular/PSTN - CONTACT ID"

            Case 76 : Return "MelnoLix Medi-Link Cellular/PSTN - BRITISH DTMF"

            Case 77 : Return "Prireno Medi-Link Cellular/PSTN - ADEMCO"

            Case 78 : Return "Zensavio Medi-Link Cellular/PSTN - BRITISH DTMF"


            ' Codes 79 to 85 have no case, so the BlueTooth Expand group gets "Unknown" text even
            ' though getProductClass gives it a handler.
            Case 86 : Return "Zensavio Medi-Link 2 Way - Cellular/PSTN - ADEMCO"

            Case 87 : Return "Zensavio Medi-Link 2 Way - Cellular/PSTN - CONTACT ID"

            Case 88 : Return "MelnoLix Medi-Link 2 Way - Cellular/PSTN - CONTACT ID"

            Case 89 : Return "MelnoLix Medi-Link 2 Way - Cellular/PSTN - BRITISH DTMF"

            Case 90 : Return "Prireno Medi-Link 2 Way - Cellular/PSTN - ADEMCO"

            Case 91 : Return "Zensavio Medi-Link 2 Way - Cellular/PSTN - BRITISH DTMF"

            ' The Medi Guardian codes 94 and 95 come before 92 and 93 here. Their labels differ
            ' only by the "Medi-Minder" and "MKII 4G" words.
            Case 94 : Return "Zensavio Medi Guardian - ADEMCO"

            Case 95 : Return "Zensavio Medi Guardian - CONTACT ID"

            Case 92 : Return "Zensavio Medi-Minder Guardian MKII 4G - ADEMCO"

            Case 93 : Return "Zensavio Medi-Minder Guardian MKII 4G - CONTACT ID"


            ' These two labels drop the "Zensavio" prefix used by the other codes. They match the
            ' getProductsAvailable labels once the "10a. " and "10b. " prefixes are removed.
            Case 106 : Return "MediMinder MKII 4G+PSTN - ADEMCO"

            Case 107 : Return "MediMinder MKII 4G+PSTN - CONTACT ID"

            ' This branch covers 0, every unassigned number, and the assigned groups 52 to 63, 79
            ' to 84 and 97 to 104, which have no label of their own.
            Case Else : Return "Unknown"

        End Select

    End Function

End Class
