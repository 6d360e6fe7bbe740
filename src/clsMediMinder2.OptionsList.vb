Option Strict Off
Option Explicit On

Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports System.Linq

Partial Public Class clsMediMinder2
	Implements ILorroTix
    ''' <summary>
    ''' Returns the pairs offered for one programming option. Key is the value stored for the
    ''' setting and Value is the text shown to staff. A new list is built on each call, so callers
    ''' may change it without affecting later calls. Entries come out in the order they are added
    ''' here, which is not always key order.
    ''' </summary>
    Public Shared Function getOptionsList(ByVal ProgrammingOption As clsMediMinder2.ProductOption, ByVal ProductModel As LorroTix.ProductModels, ByVal ProductVersion As Integer) As List(Of KeyValuePair(Of Integer, String))

        ' The list is filled by exactly one case below. It is replaced by Nothing only when no
        ' case matches.
        Dim List As New List(Of KeyValuePair(Of Integer, String))

        ' Select Case in Visual Basic runs only the first Case whose list holds the option and
        ' never falls through to the next Case, so each branch below must add every entry its
        ' option needs on its own. The branches share nothing except the List variable declared
        ' above, and each one appends its pairs in the order the dropdown should show them.
        Select Case ProgrammingOption

            ' Both radio key lists put key 0 "Unprogrammed" first. The input lists further down
            ' put their key 0 last. Code that assumes the first row is the empty setting holds
            ' here but not for inputs.
            Case ProductOption.RadioKey1Option
                ' This branch selects on Globals.cCustomer.ProductModel, not on the ProductModel
                ' argument. The list therefore follows the customer currently loaded in Globals,
                ' whatever model the caller passes. The radio detector branch below works the same
                ' way.
                Select Case Globals.cCustomer.ProductModel
                    ' The ContactID radio key list has eleven entries: key 0 and then keys 9 to 18
                    ' in a row. Keys 1 to 8 are not offered on this model, so a stored radio key
                    ' value of 5 to 8 has no label here.
                    Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                        List.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                        ' The same key means different things on different models. On the
                        ' ContactID model 9 is Security and 10 is Medical. In the list for other
                        ' models 10 is Security and 9 is not offered. A stored key can only be
                        ' turned back into a label together with the model it was chosen for.
                        List.Add(New KeyValuePair(Of Integer, String)(9, "Security"))
                        ' Searching this list by label works only within one model. On ContactID
                        ' the label "Medical" gives key 10, while on the other models key 10 is
                        ' labelled "Security" and no "Medical" entry exists at all.
                        List.Add(New KeyValuePair(Of Integer, String)(10, "Medical"))
                        ' Keys 11, 12 and 13 appear only on ContactID, in the radio key list and
                        ' the unit button list. The non-ContactID radio key list jumps from 10 to
                        ' 14.
                        List.Add(New KeyValuePair(Of Integer, String)(11, "Duress"))
                        List.Add(New KeyValuePair(Of Integer, String)(12, "Delay Panic"))
                        List.Add(New KeyValuePair(Of Integer, String)(13, "Panic"))
                        ' Key 14 "Answer" has the same key and label in both radio key lists, in
                        ' both input lists and in the ContactID unit button list. It is one of the
                        ' few values whose meaning does not depend on the model.
                        List.Add(New KeyValuePair(Of Integer, String)(14, "Answer"))
                        List.Add(New KeyValuePair(Of Integer, String)(15, "Dementia"))
                        ' Keys 16, 17 and 18 are the three doorbells in every radio key, radio
                        ' detector and input list, whichever model is loaded. A doorbell setting
                        ' can move between these options without translating its key.
                        List.Add(New KeyValuePair(Of Integer, String)(16, "Doorbell 1"))
                        List.Add(New KeyValuePair(Of Integer, String)(17, "Doorbell 2"))
                        List.Add(New KeyValuePair(Of Integer, String)(18, "Doorbell 3"))
                    ' This Case Else catches every model other than ContactID, including the
                    ' Ademco model tested elsewhere in this function. Its eleven entries are keys
                    ' 0, 5 to 8, 10 and 14 to 18.
                    Case Else
                        ' Keys 7 and 8 combine Help and Call in opposite order, so the two are
                        ' separate stored values. This list has no Medical, Duress or Panic
                        ' entries; those keys are ContactID only.
                        List.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                        ' Keys 5 "Help" and 6 "Call" match the non-ContactID input list and unit
                        ' button list. A value chosen here keeps the same meaning when it is
                        ' compared with those settings.
                        List.Add(New KeyValuePair(Of Integer, String)(5, "Help"))
                        List.Add(New KeyValuePair(Of Integer, String)(6, "Call"))
                        ' Keys 7 and 8 are offered only for radio keys. Neither the input lists
                        ' nor the unit button lists include them, so copying a radio key value of
                        ' 7 or 8 into an input setting gives a key those lists do not offer.
                        List.Add(New KeyValuePair(Of Integer, String)(7, "Help / Call"))
                        List.Add(New KeyValuePair(Of Integer, String)(8, "Call / Help"))
                        ' A search for the label "Security" returns key 10 on these models and key
                        ' 9 on ContactID, so a label saved instead of a key cannot be turned back
                        ' into one key.
                        List.Add(New KeyValuePair(Of Integer, String)(10, "Security"))
                        List.Add(New KeyValuePair(Of Integer, String)(14, "Answer"))
                        List.Add(New KeyValuePair(Of Integer, String)(15, "Dementia"))
                        List.Add(New KeyValuePair(Of Integer, String)(16, "Doorbell 1"))
                        List.Add(New KeyValuePair(Of Integer, String)(17, "Doorbell 2"))
                        List.Add(New KeyValuePair(Of Integer, String)(18, "Doorbell 3"))
                End Select
            ' Radio detector keys 1 and 2 carry Fire and Alarm on every model. Keys 0 and 15 to 18
            ' are also common to both lists.
            Case ProductOption.RadioDetector1Option
                ' As with the radio keys, the model comes from Globals.cCustomer and not from the
                ' ProductModel argument. Only the ContactID model gets keys 3 "Home" and 4
                ' "Silent". Every other model gets 0, 1, 2 and 15 to 18.
                Select Case Globals.cCustomer.ProductModel
                    ' The ContactID detector list has nine entries, keys 0 to 4 and then 15 to 18.
                    ' Keys 5 to 14 are never offered for detectors on any model.
                    Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                        List.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                        List.Add(New KeyValuePair(Of Integer, String)(1, "Fire"))
                        List.Add(New KeyValuePair(Of Integer, String)(2, "Alarm"))
                        List.Add(New KeyValuePair(Of Integer, String)(3, "Home"))
                        List.Add(New KeyValuePair(Of Integer, String)(4, "Silent"))
                        ' Key 15 is "Inactivity" for detectors but "Dementia" for radio keys. The
                        ' same number means different things under different options, so a key
                        ' must always be read together with the option it belongs to.
                        List.Add(New KeyValuePair(Of Integer, String)(15, "Inactivity"))
                        List.Add(New KeyValuePair(Of Integer, String)(16, "Doorbell 1"))
                        List.Add(New KeyValuePair(Of Integer, String)(17, "Doorbell 2"))
                        List.Add(New KeyValuePair(Of Integer, String)(18, "Doorbell 3"))
                    ' The non-ContactID detector list has seven entries: 0, 1, 2 and 15 to 18. A
                    ' stored 3 or 4 from a ContactID customer matches nothing once a different
                    ' model is loaded in Globals.
                    Case Else
                        List.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                        List.Add(New KeyValuePair(Of Integer, String)(1, "Fire"))
                        List.Add(New KeyValuePair(Of Integer, String)(2, "Alarm"))
                        List.Add(New KeyValuePair(Of Integer, String)(15, "Inactivity"))
                        List.Add(New KeyValuePair(Of Integer, String)(16, "Doorbell 1"))
                        List.Add(New KeyValuePair(Of Integer, String)(17, "Doorbell 2"))
                        List.Add(New KeyValuePair(Of Integer, String)(18, "Doorbell 3"))
                End Select
            ' Entries are added in display order, not key order. Key 0 "Disable" is appended last
            ' in each model's list, so look entries up by key, not by position. The ContactID
            ' model offers 9, 10 and 11 where other models offer 5 and 6.
            Case ProductOption.Input1, ProductOption.Input2
                ' Unlike the radio key and detector branches, this branch selects on the
                ' ProductModel argument. The caller must pass the model that matches the customer
                ' being edited, or it gets the other model's keys.
                Select Case ProductModel
                    ' The ContactID input list has eight entries in this display order: 9, 10, 11,
                    ' 14, 16, 17, 18 and then 0. Key 9 sits at position 0 and key 0 sits at
                    ' position 7.
                    Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                        List.Add(New KeyValuePair(Of Integer, String)(9, "Security"))
                        List.Add(New KeyValuePair(Of Integer, String)(10, "Medical"))
                        List.Add(New KeyValuePair(Of Integer, String)(11, "Duress"))
                        List.Add(New KeyValuePair(Of Integer, String)(14, "Answer"))
                        List.Add(New KeyValuePair(Of Integer, String)(16, "Doorbell 1"))
                        List.Add(New KeyValuePair(Of Integer, String)(17, "Doorbell 2"))
                        List.Add(New KeyValuePair(Of Integer, String)(18, "Doorbell 3"))
                        ' Because "Disable" is appended after the doorbells, selecting the row by
                        ' its index breaks here. Index 0 gives key 9 "Security", not the disabled
                        ' setting.
                        List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                    ' The other models get seven entries in this order: 5, 6, 14, 16, 17, 18 and
                    ' then 0. Key 0 is at position 6, so the same index points at different keys
                    ' on the two models.
                    Case Else
                        List.Add(New KeyValuePair(Of Integer, String)(5, "Help"))
                        List.Add(New KeyValuePair(Of Integer, String)(6, "Call"))
                        List.Add(New KeyValuePair(Of Integer, String)(14, "Answer"))
                        List.Add(New KeyValuePair(Of Integer, String)(16, "Doorbell 1"))
                        List.Add(New KeyValuePair(Of Integer, String)(17, "Doorbell 2"))
                        List.Add(New KeyValuePair(Of Integer, String)(18, "Doorbell 3"))
                        List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                End Select

            ' The three outputs share one list of eleven entries. Here keys 0 to 10 are added in
            ' order, so index and key happen to match, unlike the input lists above.
            Case ProductOption.Output1, ProductOption.Output2, ProductOption.Output3
                ' Keys 1 to 9 are the output time in minutes, and 0 disables the output. Key 10 is
                ' not a time; it sets the output to Toggle.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                ' For keys 1 to 9 the number in the label equals the key, so a stored value of 4
                ' shows as "4 Minutes".
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 Minutes"))
                ' "Toggle" is the last entry and the only one above 9. A check that treats every
                ' key above 0 as a number of minutes would read 10 as ten minutes.
                List.Add(New KeyValuePair(Of Integer, String)(10, "Toggle"))

            ' This option, like every Disable/Enable pair below, uses 0 for off and 1 for on. No
            ' other key is offered, so any stored value other than 0 or 1 has no label.
            Case ProductOption.OutputRadio
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            ' This list has no key 0 and no Disable entry on either model, so a unit button always
            ' carries one of the listed functions. It also leaves out the doorbell keys 16 to 18
            ' that radio keys offer.
            Case ProductOption.PreferencesUnitButtonsFunction

                ' Unit buttons reuse the radio key numbering of the same model. ContactID gets
                ' keys 9 to 14, and every other model gets only 5 Help and 6 Call.
                Select Case ProductModel
                    ' The six ContactID entries are keys 9 to 14 in order, with the same labels as
                    ' the matching ContactID radio key entries.
                    Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                        List.Add(New KeyValuePair(Of Integer, String)(9, "Security"))
                        List.Add(New KeyValuePair(Of Integer, String)(10, "Medical"))
                        List.Add(New KeyValuePair(Of Integer, String)(11, "Duress"))
                        List.Add(New KeyValuePair(Of Integer, String)(12, "Delay Panic"))
                        List.Add(New KeyValuePair(Of Integer, String)(13, "Panic"))
                        List.Add(New KeyValuePair(Of Integer, String)(14, "Answer"))
                    ' Other models get only two entries. A ContactID value such as 12 "Delay
                    ' Panic" has no match here if the caller passes a different model.
                    Case Else
                        List.Add(New KeyValuePair(Of Integer, String)(5, "Help"))
                        List.Add(New KeyValuePair(Of Integer, String)(6, "Call"))
                End Select
            ' Channels are the one unit button setting that does not depend on the model. Keys and
            ' labels are the digits 1 to 8.
            Case ProductOption.PreferencesUnitButtonsChannel
                ' Channels run from 1 to 8; there is no key 0.
                List.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8"))
            ' The six keys are not contiguous. A stored value such as 25 is in range yet matches
            ' no entry, so it has no label to show.
            Case ProductOption.PreferencesExitTime
                ' The key is the exit time in seconds, from 10 to 60 in steps of 10. Unlike the
                ' pre-alarm time, there is no key 0.
                List.Add(New KeyValuePair(Of Integer, String)(10, "10 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(20, "20 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(30, "30 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(40, "40 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(50, "50 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(60, "60 Seconds"))
            ' Only the label of key 0 depends on the model. The timed entries added after End
            ' Select are the same for every model, and their key is the delay in seconds.
            Case ProductOption.PreferencesPreAlarmTime
                ' This branch also uses the ProductModel argument, not Globals. Only the first
                ' entry it adds changes with the model.
                Select Case ProductModel
                    Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                        ' On ContactID, key 0 reads "No Entry Time". The stored value 0 is the
                        ' same on both models; only its wording differs.
                        List.Add(New KeyValuePair(Of Integer, String)(0, "No Entry Time"))
                    Case Else
                        List.Add(New KeyValuePair(Of Integer, String)(0, "No PreAlarm"))
                End Select
                ' Whichever label key 0 receives, the list ends up with seven entries: key 0 and
                ' then 10 to 60 in steps of 10.
                List.Add(New KeyValuePair(Of Integer, String)(10, "10 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(20, "20 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(30, "30 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(40, "40 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(50, "50 Seconds"))
                List.Add(New KeyValuePair(Of Integer, String)(60, "60 Seconds"))
            ' Lockout is a plain two-value setting. Key 0 turns it off and key 1 turns it on.
            Case ProductOption.PreferencesLockout
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' Inactivity restore uses the same 0/1 pair as lockout. The result does not depend on
            ' the model or the version.
            Case ProductOption.PreferencesInactivityRestore
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' Quiet also uses the same 0/1 pair, so one stored value of 1 means enabled for any of
            ' these switches.
            Case ProductOption.PreferencesQuiet
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' The two priority modes are keys 0 and 1, and each label repeats its key before a
            ' hyphen. Key 0 alternates between the programmed numbers and key 1 favours the base
            ' station phones.
            Case ProductOption.PreferencesPhonePriority
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 - Alternates between the programmed phone numbers"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 - Priority to base station phones"))
            ' Answer call keys equal minutes, so a stored 6 shows as "6 Minutes". Values such as 1
            ' or 5 have no entry.
            Case ProductOption.PreferencesAnswerCall
                ' The key is the answer time in minutes, and only 3, 6 and 9 are offered.
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 Minutes"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 Minutes"))
            ' The four callback options share one list, so the result alone cannot tell which
            ' callback it was built for. The caller must keep track of the option it passed.
            Case ProductOption.PreferencesCallbackMainUnit, ProductOption.PreferencesCallbackPendant, ProductOption.PreferencesCallbackDetector, ProductOption.PreferencesCallbackInput
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' PABX tones is a further 0/1 switch with the same Disable/Enable wording as the other
            ' binary options.
            Case ProductOption.PreferencesPABXTones
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            Case ProductOption.PreferencesPhoneRings
                ' The key is the number of rings, from 2 to 9.
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8 Rings"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 Rings"))
            ' Country keys run 1 to 4 with no key 0. Key 3 covers several countries at once, so
            ' the key picks a dial setting, not a single country.
            Case ProductOption.PreferencesCountryDial
                List.Add(New KeyValuePair(Of Integer, String)(1, "Country 1 - Australia"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "Country 2 - New Zealand"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "Country 3 - Singapore, USA & Canada"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "Country 4 - UK & Europe"))
            ' These four keys are separate modes, not bit flags. For example, 1 Or 2 gives 3, yet
            ' key 3 disables DTMF control, while key 1 enables both DTMF and up/download at all
            ' times.
            Case ProductOption.PreferencesRemoteAccess
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = Enabled Up/Download in program only and disabled DTMF control"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = Enabled Up/Download and DTMF control at all times"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = Enable DTMF control, disable Up/Download"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = Enable Up/Download, disable DTMF control"))

            Case ProductOption.SystemLightDim
                ' Where a label starts with a number, that number repeats the key. Changing a key
                ' here means changing its label too. CellularMode is the one list where label
                ' number and key differ.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = Off"))
                ' In the light dim list the key rises with brightness: 0 is off, 1 is dimmed and 2
                ' is bright.
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = Dimmed"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = Bright"))
            ' Listen PIN and radio repeater share the same 0/1 pair, so the result looks the same
            ' for both options.
            Case ProductOption.SystemListenPin, ProductOption.SystemRadioRepeater
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' Sensitivity has four steps, keys 0 to 3. Only the two ends carry words, and a larger
            ' key means a more sensitive microphone.
            Case ProductOption.SystemMicrophoneSensitivity
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = Least sensitive"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = Most sensitive"))
            ' Speaker volume has the same shape as microphone sensitivity. Key 0 is the softest
            ' and key 3 the loudest, with 1 and 2 between them.
            Case ProductOption.SystemSpeakerVolume
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = Soft"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = Loudest"))
            Case ProductOption.SystemTransmitLevel
                ' Key 0 disconnects. From key 1 each step adds 3 dB, so the level is 3 × key - 15
                ' dB. For example, key 1 gives -12 dB, key 5 gives 0 dB and key 7 gives +6 dB.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = Disconnected"))
                ' Check of the formula: key 1 gives 3 × 1 − 15 = −12 dB and key 4 gives 12 − 15 =
                ' −3 dB, matching the labels. The formula does not apply to key 0.
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = -12dB"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = -9dB"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = -6dB"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 = -3dB"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 = 0dB"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 = +3dB"))
                ' Key 7 is the highest entry, so the list has eight entries and tops out at +6 dB.
                ' Nothing is offered above that.
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 = +6dB"))
            Case ProductOption.SystemReceiveLevel
                ' Each step lowers the level by 0.5 dB, so the level is -0.5 × key dB. For
                ' example, key 4 is -2.0 dB and key 10, the last entry, is -5.0 dB.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = 0dB"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = -0.5dB"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = -1.0dB"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = -1.5dB"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 = -2.0dB"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 = -2.5dB"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 = -3.0dB"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 = -3.5dB"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8 = -4.0dB"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 = -4.5dB"))
                ' The list has eleven entries, keys 0 to 10. Here a larger key means a lower
                ' receive level, the reverse of the transmit list above.
                List.Add(New KeyValuePair(Of Integer, String)(10, "10 = -5.0dB"))


            Case ProductOption.SystemRS232BaudRate
                ' The key is the position in this list, not the rate. Key 0 disables the port, key
                ' 3 selects 38400 and key 5 selects 115200.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disabled"))
                ' The rates double only from key 1 to key 3 (9600, 19200, 38400). Key 4 is 57600,
                ' not 76800, so a rate cannot be worked out as 9600 × 2 to the power (key − 1). It
                ' must be read from the label.
                List.Add(New KeyValuePair(Of Integer, String)(1, "9600"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "19200"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "38400"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "57600"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "115200"))
            ' Daily reset is a 0/1 switch like the other Disable/Enable options.
            Case ProductOption.CellularDailyReset
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.CellularMode
                ' Here the key is one more than the number printed in the label. "0 = Cellular
                ' manufacturer default" is stored as 1, and "6 = Simcom Mode" is stored as 7.
                ' There is no key 0 in this list, so code that matches a stored mode to the label
                ' number must subtract one.
                List.Add(New KeyValuePair(Of Integer, String)(1, "0 = Cellular manufacturer default"))
                ' Worked check of the offset rule: the label "1 = ... basic hands free" is stored
                ' as key 2, so label number + 1 = key.
                List.Add(New KeyValuePair(Of Integer, String)(2, "1 = Cellular manufacturer basic hands free"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "2 = Cellular manufacturer mono head set"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "3 = Cellular manufacturer user hand set"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "4 = MediLink setting"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "5 = Mode 6"))
                ' The list ends at key 7 and has seven entries in all, keys 1 to 7.
                List.Add(New KeyValuePair(Of Integer, String)(7, "6 = Simcom Mode"))

            Case ProductOption.CellularTransmitLevel
                'MediMinder software deviates from Guardian, G2 and G3 gain values. The gain values have been
                'adjusted to ensure compatibility with the MFT 7.5 and SIMCOM firmware.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = mute"))
                ' From key 1 upward each step adds 0.5 dB, so the gain is -127.5 + 0.5 × key dB.
                ' For example, key 100 gives -127.5 + 50 = -77.5 dB and key 255 gives 0 dB. Key 0
                ' is mute rather than -127.5 dB, and the keys span 0 to 255, which fits in one
                ' byte.
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = -127.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = -126.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = -126.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 = -125.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 = -125.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 = -124.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 = -124.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8 = -123.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 = -123.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(10, "10 = -122.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(11, "11 = -122.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(12, "12 = -121.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(13, "13 = -121.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(14, "14 = -120.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(15, "15 = -120.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(16, "16 = -119.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(17, "17 = -119.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(18, "18 = -118.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(19, "19 = -118.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(20, "20 = -117.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(21, "21 = -117.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(22, "22 = -116.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(23, "23 = -116.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(24, "24 = -115.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(25, "25 = -115.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(26, "26 = -114.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(27, "27 = -114.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(28, "28 = -113.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(29, "29 = -113.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(30, "30 = -112.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(31, "31 = -112.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(32, "32 = -111.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(33, "33 = -111.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(34, "34 = -110.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(35, "35 = -110.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(36, "36 = -109.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(37, "37 = -109.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(38, "38 = -108.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(39, "39 = -108.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(40, "40 = -107.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(41, "41 = -107.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(42, "42 = -106.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(43, "43 = -106.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(44, "44 = -105.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(45, "45 = -105.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(46, "46 = -104.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(47, "47 = -104.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(48, "48 = -103.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(49, "49 = -103.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(50, "50 = -102.5 dB"))
                ' Another check of the scale: key 55 gives −127.5 + 27.5 = −100.0 dB, which
                ' matches this label.
                List.Add(New KeyValuePair(Of Integer, String)(51, "51 = -102.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(52, "52 = -101.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(53, "53 = -101.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(54, "54 = -100.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(55, "55 = -100.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(56, "56 = -99.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(57, "57 = -99.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(58, "58 = -98.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(59, "59 = -98.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(60, "60 = -97.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(61, "61 = -97.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(62, "62 = -96.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(63, "63 = -96.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(64, "64 = -95.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(65, "65 = -95.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(66, "66 = -94.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(67, "67 = -94.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(68, "68 = -93.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(69, "69 = -93.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(70, "70 = -92.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(71, "71 = -92.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(72, "72 = -91.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(73, "73 = -91.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(74, "74 = -90.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(75, "75 = -90.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(76, "76 = -89.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(77, "77 = -89.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(78, "78 = -88.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(79, "79 = -88.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(80, "80 = -87.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(81, "81 = -87.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(82, "82 = -86.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(83, "83 = -86.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(84, "84 = -85.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(85, "85 = -85.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(86, "86 = -84.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(87, "87 = -84.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(88, "88 = -83.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(89, "89 = -83.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(90, "90 = -82.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(91, "91 = -82.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(92, "92 = -81.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(93, "93 = -81.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(94, "94 = -80.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(95, "95 = -80.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(96, "96 = -79.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(97, "97 = -79.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(98, "98 = -78.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(99, "99 = -78.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(100, "100 = -77.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(101, "101 = -77.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(102, "102 = -76.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(103, "103 = -76.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(104, "104 = -75.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(105, "105 = -75.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(106, "106 = -74.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(107, "107 = -74.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(108, "108 = -73.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(109, "109 = -73.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(110, "110 = -72.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(111, "111 = -72.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(112, "112 = -71.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(113, "113 = -71.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(114, "114 = -70.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(115, "115 = -70.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(116, "116 = -69.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(117, "117 = -69.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(118, "118 = -68.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(119, "119 = -68.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(120, "120 = -67.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(121, "121 = -67.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(122, "122 = -66.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(123, "123 = -66.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(124, "124 = -65.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(125, "125 = -65.0 dB"))
                ' Each label is a literal string, not built from its key. The −127.5 + 0.5 × key
                ' relation stays true only while every line is kept in step with it.
                List.Add(New KeyValuePair(Of Integer, String)(126, "126 = -64.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(127, "127 = -64.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(128, "128 = -63.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(129, "129 = -63.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(130, "130 = -62.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(131, "131 = -62.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(132, "132 = -61.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(133, "133 = -61.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(134, "134 = -60.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(135, "135 = -60.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(136, "136 = -59.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(137, "137 = -59.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(138, "138 = -58.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(139, "139 = -58.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(140, "140 = -57.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(141, "141 = -57.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(142, "142 = -56.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(143, "143 = -56.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(144, "144 = -55.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(145, "145 = -55.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(146, "146 = -54.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(147, "147 = -54.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(148, "148 = -53.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(149, "149 = -53.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(150, "150 = -52.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(151, "151 = -52.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(152, "152 = -51.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(153, "153 = -51.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(154, "154 = -50.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(155, "155 = -50.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(156, "156 = -49.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(157, "157 = -49.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(158, "158 = -48.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(159, "159 = -48.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(160, "160 = -47.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(161, "161 = -47.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(162, "162 = -46.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(163, "163 = -46.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(164, "164 = -45.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(165, "165 = -45.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(166, "166 = -44.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(167, "167 = -44.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(168, "168 = -43.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(169, "169 = -43.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(170, "170 = -42.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(171, "171 = -42.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(172, "172 = -41.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(173, "173 = -41.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(174, "174 = -40.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(175, "175 = -40.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(176, "176 = -39.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(177, "177 = -39.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(178, "178 = -38.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(179, "179 = -38.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(180, "180 = -37.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(181, "181 = -37.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(182, "182 = -36.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(183, "183 = -36.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(184, "184 = -35.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(185, "185 = -35.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(186, "186 = -34.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(187, "187 = -34.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(188, "188 = -33.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(189, "189 = -33.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(190, "190 = -32.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(191, "191 = -32.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(192, "192 = -31.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(193, "193 = -31.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(194, "194 = -30.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(195, "195 = -30.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(196, "196 = -29.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(197, "197 = -29.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(198, "198 = -28.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(199, "199 = -28.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(200, "200 = -27.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(201, "201 = -27.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(202, "202 = -26.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(203, "203 = -26.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(204, "204 = -25.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(205, "205 = -25.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(206, "206 = -24.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(207, "207 = -24.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(208, "208 = -23.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(209, "209 = -23.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(210, "210 = -22.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(211, "211 = -22.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(212, "212 = -21.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(213, "213 = -21.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(214, "214 = -20.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(215, "215 = -20.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(216, "216 = -19.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(217, "217 = -19.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(218, "218 = -18.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(219, "219 = -18.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(220, "220 = -17.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(221, "221 = -17.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(222, "222 = -16.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(223, "223 = -16.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(224, "224 = -15.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(225, "225 = -15.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(226, "226 = -14.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(227, "227 = -14.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(228, "228 = -13.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(229, "229 = -13.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(230, "230 = -12.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(231, "231 = -12.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(232, "232 = -11.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(233, "233 = -11.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(234, "234 = -10.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(235, "235 = -10.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(236, "236 = -9.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(237, "237 = -9.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(238, "238 = -8.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(239, "239 = -8.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(240, "240 = -7.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(241, "241 = -7.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(242, "242 = -6.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(243, "243 = -6.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(244, "244 = -5.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(245, "245 = -5.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(246, "246 = -4.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(247, "247 = -4.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(248, "248 = -3.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(249, "249 = -3.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(250, "250 = -2.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(251, "251 = -2.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(252, "252 = -1.5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(253, "253 = -1.0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(254, "254 = -0.5 dB"))
                ' This is the last of 256 entries, keys 0 to 255. Because they are added in key
                ' order with no gaps, the position of an entry in the list equals its key
                ' throughout this option.
                List.Add(New KeyValuePair(Of Integer, String)(255, "255 = -0.0 dB"))


            Case ProductOption.CellularReceiveLevel
                ' Here the key equals the gain in dB, from 0 to 12. This differs from the cellular
                ' transmit scale above.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = 0 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = 1 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = 2 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = 3 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 = 4 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 = 5 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 = 6 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 = 7 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8 = 8 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 = 9 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(10, "10 = 10 dB"))
                List.Add(New KeyValuePair(Of Integer, String)(11, "11 = 11 dB"))
                ' The list has thirteen entries, keys 0 to 12, and none of the labels carries a
                ' minus sign. A cellular receive value read with the transmit formula would
                ' therefore be badly misread.
                List.Add(New KeyValuePair(Of Integer, String)(12, "12 = 12 dB"))

            ' AMR is a 0/1 switch with the shared Disable/Enable wording.
            Case ProductOption.CellularNetworkAMR
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.Cellular3GBand
                ' Keys index a fixed table of band sets and are not a bit mask. Keys 0, 1 and 2
                ' are the single bands B1, B2 and B5, yet key 3 is B1 + B2 + B5, so values cannot
                ' be combined with Or. Each band set has its own key.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = B1 (2100 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = B2 (1900 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = B5 (850 MHz)"))
                ' A bit mask reading fails here. B2 (key 1) Or B5 (key 2) gives 3, which is the
                ' three-band set B1 + B2 + B5, while B2 + B5 alone is key 4.
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = B1 (2100 MHz) + B2 (1900 MHz) + B5 (850 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4 = B2 (1900 MHz) + B5 (850 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5 = B8 (900 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6 = B1 (2100 MHz) + B8 (900 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7 = B4 (1700 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8 = B1 (2100 MHz) + B5 (850 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9 = B1 (2100 MHz) + B8 (900 MHz) + B5 (850 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(10, "10 = B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz)"))
                ' Key 11 is the widest set, with five bands. Later keys again include single
                ' bands, such as 12 and 13, so keys are not ordered by how many bands they
                ' include.
                List.Add(New KeyValuePair(Of Integer, String)(11, "11 = B1 (2100 MHz) + B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz) + B8 (900 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(12, "12 = B6 (800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(13, "13 = B3 (1800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(14, "14 = B1 (2100 MHz) + B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz) + B6 (800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(15, "15 = B1 (2100 MHz) + B8 (900 MHz) + B3 (1800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(16, "16 = B8 (900 MHz) + B5 (850 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(17, "17 = B2 (1900 MHz) + B4 (1700 MHz) + B5 (850 MHz) + B6 (800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(18, "18 = B1 (2100 MHz) + B5 (850 MHz) + B6 (800 MHz) + B8 (900 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(19, "19 = B2 (1900 MHz) + B6 (800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(20, "20 = B5 (850 MHz) + B6 (800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(21, "21 = B2 (1900 MHz) + B5 (850 MHz) + B6 (800 MHz)"))
                List.Add(New KeyValuePair(Of Integer, String)(22, "22 = B1 (2100 MHz) + B3 (1800 MHz) + B5 (850 MHz) + B8 (900 MHz)"))
                ' The list ends at key 23 with 24 entries. The keys are contiguous, so position
                ' equals key for this option.
                List.Add(New KeyValuePair(Of Integer, String)(23, "23 = B1 (2100 MHz) + B3 (1800 MHz)"))

            Case ProductOption.CellularNoiseSuppression
                ' Debug.Assert only fires in debug builds. In a release build this branch returns
                ' the same Disable/Enable pair for any model.
                Debug.Assert(ProductModel = LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco)
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.CellularEchoCanceller
                ' As with noise suppression, the model check is only a Debug.Assert, so release
                ' builds return Disable/Enable for every model.
                Debug.Assert(ProductModel = LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco)
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            Case ProductOption.ReportMode
                ' Keys 2 and 3 name the same two channels in opposite order. They are distinct
                ' stored values.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = GSM"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = GPRS"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = GPRS, GSM"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3 = GSM, GPRS"))
            ' Manual test has three values: 0 off, 1 ADSL and 2 Phone. It is not a plain on/off
            ' switch.
            Case ProductOption.ReportManualTest
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "ADSL"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "Phone"))
            Case ProductOption.ReportRestore
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
                ' Key 2 is offered only when ProductVersion is 15 or higher; for lower versions
                ' the list stops at key 1. This is the only case in the function that reads
                ' ProductVersion.
                If ProductVersion >= 15 Then
                    ' Worked case: ProductVersion 14 gives two entries, 0 and 1, while 15 gives
                    ' three. A stored 2 shown for a version below 15 finds no entry.
                    List.Add(New KeyValuePair(Of Integer, String)(2, "Enable all restores except HELP / CALL / ALARM"))
                End If

            ' Open/close reporting is a plain 0/1 switch.
            Case ProductOption.ReportOpenClose
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))

            Case ProductOption.ReportLowBatteryMainUnit
                ' Key 2 is not an on/off flag; it repeats the report daily, where key 1 reports
                ' once.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 = No low battery reporting"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 = Report low battery once"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 = Report low battery daily"))
            ' Detector low battery reporting is only on or off. The once/daily choice exists only
            ' for the main unit.
            Case ProductOption.ReportLowBatteryDetectors
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' RS232 transmit offers four keys, 0 to 3. Key 3 "ArmorIP" is the same key and label
            ' as in the SMS transmit list below, and neither list depends on the model.
            Case ProductOption.ReportRS232Tx
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "ADSL"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))
                'MM-820  - Change Setting  to only ArmorIP
            Case ProductOption.ReportSMSTx
                ' Keys 0, 1 and 3 are added for every model, so they keep their meaning whether or
                ' not key 2 is present.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "ZENRITRO header protocol"))
                ' Key 2 depends on the model: "Ademco" for the Ademco model and "Contact ID" for
                ' the ContactID model. Any other model gets no key 2, so its list runs 0, 1, 3
                ' with a gap.
                If ProductModel = LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco Then
                    List.Add(New KeyValuePair(Of Integer, String)(2, "Ademco"))
                ElseIf ProductModel = LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID Then
                    List.Add(New KeyValuePair(Of Integer, String)(2, "Contact ID"))
                End If
                ' Because ArmorIP keeps key 3 even when key 2 is missing, the Ademco and ContactID
                ' lists have four entries and every other model gets three.
                List.Add(New KeyValuePair(Of Integer, String)(3, "ArmorIP"))
            ' SMS response is a 0/1 switch with the shared Disable/Enable wording.
            Case ProductOption.ReportSMSResponse
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' CSV IP authentication is also a 0/1 switch.
            Case ProductOption.ReportCSVIPAuthentication
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            Case ProductOption.DaylightSavingBeginOrdinal
                ' Keys 1 to 5 are the ordinals First to Last. Key 0 "Fixed" and key 6 "Disabled"
                ' sit at either end of that range.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Fixed"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "First"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "Second"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "Third"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "Forth"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "Last"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "Disabled"))
            Case ProductOption.DaylightSavingBeginDay
                ' Days run from 0 = Monday to 6 = Sunday. System.DayOfWeek numbers them
                ' differently, with Sunday as 0 and Monday as 1, so a DayOfWeek value must be
                ' shifted before it is used as a key. For example, Wednesday is 3 in DayOfWeek and
                ' 2 here.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))
            Case ProductOption.DaylightSavingBeginMonth
                ' Months are numbered 1 to 12, the same as DateTime.Month, so there is no key 0.
                List.Add(New KeyValuePair(Of Integer, String)(1, "January"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "February"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "March"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "April"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "May"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "June"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "July"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "August"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "September"))
                List.Add(New KeyValuePair(Of Integer, String)(10, "October"))
                List.Add(New KeyValuePair(Of Integer, String)(11, "November"))
                List.Add(New KeyValuePair(Of Integer, String)(12, "December"))
            Case ProductOption.TimersSunriseHour, ProductOption.TimersSunsetHour
                ' Sunrise and sunset hours run from 0 to 24 inclusive, 25 entries, and have no 255
                ' disabled entry. The timer hours below differ: they stop at 23 and add 255.
                List.Add(New KeyValuePair(Of Integer, String)(0, "0"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "3"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "4"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "5"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "6"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "7"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "8"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "9"))
                List.Add(New KeyValuePair(Of Integer, String)(10, "10"))
                List.Add(New KeyValuePair(Of Integer, String)(11, "11"))
                List.Add(New KeyValuePair(Of Integer, String)(12, "12"))
                List.Add(New KeyValuePair(Of Integer, String)(13, "13"))
                List.Add(New KeyValuePair(Of Integer, String)(14, "14"))
                List.Add(New KeyValuePair(Of Integer, String)(15, "15"))
                List.Add(New KeyValuePair(Of Integer, String)(16, "16"))
                List.Add(New KeyValuePair(Of Integer, String)(17, "17"))
                List.Add(New KeyValuePair(Of Integer, String)(18, "18"))
                List.Add(New KeyValuePair(Of Integer, String)(19, "19"))
                List.Add(New KeyValuePair(Of Integer, String)(20, "20"))
                List.Add(New KeyValuePair(Of Integer, String)(21, "21"))
                List.Add(New KeyValuePair(Of Integer, String)(22, "22"))
                List.Add(New KeyValuePair(Of Integer, String)(23, "23"))
                ' Key 24 is the last entry here. A stored 24 is valid for sunrise and sunset but
                ' is not offered in the timer hour lists below.
                List.Add(New KeyValuePair(Of Integer, String)(24, "24"))
            Case ProductOption.TimersSystemCall1Day, ProductOption.TimersTestCallDay, ProductOption.TimersOverdueDay
                ' As in the daylight saving days, 0 is Monday and 6 is Sunday. Key 7 means every
                ' day. Key 255 disables the timer and sits outside the 0 to 7 range, so range
                ' checks on these keys must allow it.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Monday"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Tuesday"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "Wednesday"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "Thursday"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "Friday"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "Saturday"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "Sunday"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "Every Day"))
                ' With 255 appended last, the list has nine entries. Position 8 holds key 255, so
                ' here index and key part ways only at the end.
                List.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))
            Case ProductOption.TimersSystemCall1Weeks, ProductOption.TimersTestCallWeeks, ProductOption.TimersOverdueWeeks
                ' The key is one less than the week count, so key n repeats every n + 1 weeks. Key
                ' 0 is every week and key 31 is every 32 weeks. 255 disables the timer, as it does
                ' for the day, hour and minute lists.
                List.Add(New KeyValuePair(Of Integer, String)(0, "Every week"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Every 2 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "Every 3 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(3, "Every 4 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(4, "Every 5 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(5, "Every 6 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(6, "Every 7 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(7, "Every 8 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(8, "Every 9 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(9, "Every 10 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(10, "Every 11 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(11, "Every 12 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(12, "Every 13 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(13, "Every 14 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(14, "Every 15 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(15, "Every 16 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(16, "Every 17 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(17, "Every 18 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(18, "Every 19 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(19, "Every 20 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(20, "Every 21 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(21, "Every 22 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(22, "Every 23 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(23, "Every 24 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(24, "Every 25 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(25, "Every 26 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(26, "Every 27 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(27, "Every 28 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(28, "Every 29 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(29, "Every 30 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(30, "Every 31 weeks"))
                List.Add(New KeyValuePair(Of Integer, String)(31, "Every 32 weeks"))
                ' The list has 33 entries: keys 0 to 31 and then 255.
                List.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))
            Case ProductOption.TimersSystemCall1Hour, ProductOption.TimersTestCallHour, ProductOption.TimersOverdueHour
                ' Keys 0 to 23 are shown zero-padded by the "d2" format, so key 5 is labelled
                ' "05". The 255 disabled entry is added after the loop, so it comes last.
                For Count As Integer = 0 To 23
                    ' The keys run 0 to 23, 24 entries, and "d2" turns each into a two-digit
                    ' label, for example 9 into "09". With 255 added the list has 25 entries.
                    List.Add(New KeyValuePair(Of Integer, String)(Count, Count.ToString("d2")))
                Next
                List.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))
            Case ProductOption.TimersSystemCall1Minute, ProductOption.TimersTestCallMinute, ProductOption.TimersOverdueMinute
                ' Minutes follow the same pattern: keys 0 to 59 labelled "00" to "59", then 255
                ' for disabled.
                For Count As Integer = 0 To 59
                    ' This fills sixty entries, "00" to "59", and the 255 entry brings the total
                    ' to 61. Index equals key everywhere except for that last entry.
                    List.Add(New KeyValuePair(Of Integer, String)(Count, Count.ToString("d2")))
                Next
                List.Add(New KeyValuePair(Of Integer, String)(255, "Disabled"))
            ' Away mode for the system call is a 0/1 switch.
            Case ProductOption.TimersSystemCallAwayMode
                List.Add(New KeyValuePair(Of Integer, String)(0, "Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "Enable"))
            ' The network clock has three modes. Key 0 turns it off, and keys 1 and 2 differ only
            ' in whether local or UTC cellular time is used before the time zone offset is added.
            Case ProductOption.TimersNetworkClock
                List.Add(New KeyValuePair(Of Integer, String)(0, "0 - Disable"))
                List.Add(New KeyValuePair(Of Integer, String)(1, "1 - Celular Local Time + local time zone offset"))
                List.Add(New KeyValuePair(Of Integer, String)(2, "2 - Celular UTC Time + local time zone offset"))
        ' Any option without a case above returns Nothing, not an empty list. Callers must test
        ' for Nothing before binding or searching the result.
        Case Else
            ' The list was created before the Select, so this assignment is what makes an
            ' unhandled option return Nothing. Without it the caller would get an empty list.
            List = Nothing
        End Select

        ' This is the only return point. It hands back either the list built by the matching case
        ' or Nothing from Case Else.
        Return List
    End Function
    
End Class
