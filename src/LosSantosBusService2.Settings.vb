' Reads the script's options from the SETTINGS section of its settings store into fields shared
' with the rest of the partial class LosSantosBusService2. LoadSettings reads keys in a fixed
' order and converts each text value to one of three kinds: a Boolean flag, a keyboard Keys value
' or an integer. Boolean fields change only when the text is exactly "True" or "False", so any
' other text keeps the field's earlier value. Display position, custom display key, skip key and
' stop-skipping options are read only when IsPremuim is set, and SettingsLoaded is raised only
' after every read before it has finished.
Option Strict Off
Imports System
Imports GTA
Imports GTA.Native
Imports GTA.Math
Imports System.Windows.Forms


Partial Public Class LosSantosBusService2
    Inherits Script

#Region "Settings"
    ''' <summary>
    ''' Callers can test SettingsLoaded to tell whether this ran to the end. Every numeric key goes
    ''' through CInt, which throws on text that is not a number, so a bad value stops the method
    ''' partway through. Fields read before that point keep their new values, and later fields and
    ''' SettingsLoaded stay unchanged.
    ''' </summary>
    Public Sub LoadSettings()
        Dim temp As String = ""

        ' Only the two exact strings below change EnableToggleModKey, so a value such as "yes"
        ' leaves its current setting in place.
        temp = Settings.GetValue("SETTINGS", "ENABLETOGGLEMODKEY")
        If temp = "True" Then
            EnableToggleModKey = True
        End If
        If temp = "False" Then
            EnableToggleModKey = False
        End If

        temp = Settings.GetValue("SETTINGS", "TOGGLEMODKEY")
        ' Maps the configured name to a Keys value: single letters map to the matching letter key,
        ' "F1" to "F12" map to function keys, and "0" to "9" map to the top-row digit keys
        ' (Keys.D0 to Keys.D9), not the numeric keypad.
        Select Case temp
            Case "A"
                ToggleModKey = Keys.A
            Case "B"
                ToggleModKey = Keys.B
            Case "C"
                ToggleModKey = Keys.C
            Case "D"
                ToggleModKey = Keys.D
            Case "E"
                ToggleModKey = Keys.E
            Case "F"
                ToggleModKey = Keys.F
            Case "G"
                ToggleModKey = Keys.G
            Case "H"
                ToggleModKey = Keys.H
            Case "I"
                ToggleModKey = Keys.I
            Case "J"
                ToggleModKey = Keys.J
            Case "K"
                ToggleModKey = Keys.K
            Case "L"
                ToggleModKey = Keys.L
            Case "M"
                ToggleModKey = Keys.M
            Case "N"
                ToggleModKey = Keys.N
            Case "O"
                ToggleModKey = Keys.O
            Case "P"
                ToggleModKey = Keys.P
            Case "Q"
                ToggleModKey = Keys.Q
            Case "R"
                ToggleModKey = Keys.R
            Case "S"
                ToggleModKey = Keys.S
            Case "T"
                ToggleModKey = Keys.T
            Case "U"
                ToggleModKey = Keys.U
            Case "V"
                ToggleModKey = Keys.V
            Case "W"
                ToggleModKey = Keys.W
            Case "X"
                ToggleModKey = Keys.X
            Case "Y"
                ToggleModKey = Keys.Y
            Case "Z"
                ToggleModKey = Keys.Z
            Case "F1"
                ToggleModKey = Keys.F1
            Case "F2"
                ToggleModKey = Keys.F2
            Case "F3"
                ToggleModKey = Keys.F3
            Case "F4"
                ToggleModKey = Keys.F4
            Case "F5"
                ToggleModKey = Keys.F5
            Case "F6"
                ToggleModKey = Keys.F6
            Case "F7"
                ToggleModKey = Keys.F7
            Case "F8"
                ToggleModKey = Keys.F8
            Case "F9"
                ToggleModKey = Keys.F9
            Case "F10"
                ToggleModKey = Keys.F10
            Case "F11"
                ToggleModKey = Keys.F11
            Case "F12"
                ToggleModKey = Keys.F12
            Case "1"
                ToggleModKey = Keys.D1
            Case "2"
                ToggleModKey = Keys.D2
            Case "3"
                ToggleModKey = Keys.D3
            Case "4"
                ToggleModKey = Keys.D4
            Case "5"
                ToggleModKey = Keys.D5
            Case "6"
                ToggleModKey = Keys.D6
            Case "7"
                ToggleModKey = Keys.D7
            Case "8"
                ToggleModKey = Keys.D8
            Case "9"
                ToggleModKey = Keys.D9
            Case "0"
                ToggleModKey = Keys.D0
            ' Any name not listed above, for example "F13" or "Space", falls back to L, so the
            ' toggle key always gets a value here even when the Boolean flags above were left
            ' untouched.
            Case Else
                ToggleModKey = Keys.L
        End Select

        ' Same exact-match rule as the other flags: text other than "True" or "False" keeps the
        ' current WorkTimes value.
        temp = Settings.GetValue("SETTINGS", "WORKTIMES")
        If temp = "True" Then
            WorkTimes = True
        End If
        If temp = "False" Then
            WorkTimes = False
        End If

        ' Read into DeleteUnusedBusesEnabled; the field name differs from the key name, so a
        ' search for the key will not find the field.
        temp = Settings.GetValue("SETTINGS", "DELETEUNUSEDBUSES")
        If temp = "True" Then
            DeleteUnusedBusesEnabled = True
        End If
        If temp = "False" Then
            DeleteUnusedBusesEnabled = False
        End If

        temp = Settings.GetValue("SETTINGS", "ENABLECUSTOMENTERKEY")
        If temp = "True" Then
            EnableCustomEnterKey = True
        End If
        If temp = "False" Then
            EnableCustomEnterKey = False
        End If

        ' Uses the same name-to-key table as the toggle key, with the same fallback to L. When
        ' both keys hold unlisted text, CustomEnterKey and ToggleModKey therefore end up as the
        ' same key.
        temp = Settings.GetValue("SETTINGS", "CUSTOMENTERKEY")
        Select Case temp
            Case "A"
                CustomEnterKey = Keys.A
            Case "B"
                CustomEnterKey = Keys.B
            Case "C"
                CustomEnterKey = Keys.C
            Case "D"
                CustomEnterKey = Keys.D
            Case "E"
                CustomEnterKey = Keys.E
            Case "F"
                CustomEnterKey = Keys.F
            Case "G"
                CustomEnterKey = Keys.G
            Case "H"
                CustomEnterKey = Keys.H
            Case "I"
                CustomEnterKey = Keys.I
            Case "J"
                CustomEnterKey = Keys.J
            Case "K"
                CustomEnterKey = Keys.K
            Case "L"
                CustomEnterKey = Keys.L
            Case "M"
                CustomEnterKey = Keys.M
            Case "N"
                CustomEnterKey = Keys.N
            Case "O"
                CustomEnterKey = Keys.O
            Case "P"
                CustomEnterKey = Keys.P
            Case "Q"
                CustomEnterKey = Keys.Q
            Case "R"
                CustomEnterKey = Keys.R
            Case "S"
                CustomEnterKey = Keys.S
            Case "T"
                CustomEnterKey = Keys.T
            Case "U"
                CustomEnterKey = Keys.U
            Case "V"
                CustomEnterKey = Keys.V
            Case "W"
                CustomEnterKey = Keys.W
            Case "X"
                CustomEnterKey = Keys.X
            Case "Y"
                CustomEnterKey = Keys.Y
            Case "Z"
                CustomEnterKey = Keys.Z
            Case "F1"
                CustomEnterKey = Keys.F1
            Case "F2"
                CustomEnterKey = Keys.F2
            Case "F3"
                CustomEnterKey = Keys.F3
            Case "F4"
                CustomEnterKey = Keys.F4
            Case "F5"
                CustomEnterKey = Keys.F5
            Case "F6"
                CustomEnterKey = Keys.F6
            Case "F7"
                CustomEnterKey = Keys.F7
            Case "F8"
                CustomEnterKey = Keys.F8
            Case "F9"
                CustomEnterKey = Keys.F9
            Case "F10"
                CustomEnterKey = Keys.F10
            Case "F11"
                CustomEnterKey = Keys.F11
            Case "F12"
                CustomEnterKey = Keys.F12
            Case "1"
                CustomEnterKey = Keys.D1
            Case "2"
                CustomEnterKey = Keys.D2
            Case "3"
                CustomEnterKey = Keys.D3
            Case "4"
                CustomEnterKey = Keys.D4
            Case "5"
                CustomEnterKey = Keys.D5
            Case "6"
                CustomEnterKey = Keys.D6
            Case "7"
                CustomEnterKey = Keys.D7
            Case "8"
                CustomEnterKey = Keys.D8
            Case "9"
                CustomEnterKey = Keys.D9
            Case "0"
                CustomEnterKey = Keys.D0
            Case Else
                CustomEnterKey = Keys.L
        End Select


        ' One text value feeds three fields, so DrivingStyle, DrivingStyleForFix and
        ' DrivingStyleNear all start equal. For example, "5" sets each of them to 5, and other
        ' code can then change them separately.
        temp = Settings.GetValue("SETTINGS", "DRIVINGSTYLE")
        ' CInt on text such as "2.5" first reads it as a number and then rounds half to even,
        ' giving 2. Text such as "abc" throws here instead.
        DrivingStyle = CInt(temp)
        DrivingStyleForFix = CInt(temp)
        DrivingStyleNear = CInt(temp)

        temp = Settings.GetValue("SETTINGS", "SPEED")
        ' A fractional value is rounded, so "20.6" becomes a Speed of 21.
        Speed = CInt(temp)

        ' Same exact-match rule: only "True" or "False" changes BikeInside.
        temp = Settings.GetValue("SETTINGS", "BIKEINSIDE")
        If temp = "True" Then
            BikeInside = True
        End If
        If temp = "False" Then
            BikeInside = False
        End If

        temp = Settings.GetValue("SETTINGS", "WAITTIME")
        ' Whole-number conversion as above; the unit of WaitTime depends on how the rest of the
        ' class uses it.
        WaitTime = CInt(temp)

        temp = Settings.GetValue("SETTINGS", "TIMEBEFORESTART")
        ' The TIMEBEFORESTART key is stored in FeatureBegin; the field and key names differ.
        FeatureBegin = CInt(temp)

        ' When IsPremuim is false, none of the keys in this block are read. DisplayX, DisplayY,
        ' EnableCustomDisplayKey, SkipWaitingKey and SkipToSpecificStop then keep whatever values
        ' they already had.
        If IsPremuim Then
            temp = Settings.GetValue("SETTINGS", "DISPLAYX")
            ' Both display coordinates go through CInt, so non-numeric text in either one throws
            ' before the rest of this block runs.
            DisplayX = CInt(temp)
            temp = Settings.GetValue("SETTINGS", "DISPLAYY")
            DisplayY = CInt(temp)

            'Custom display key
            temp = Settings.GetValue("SETTINGS", "ENABLECUSTOMDISPLAYKEY")
            ' The value is read from ENABLECUSTOMDISPLAYKEY, but no key name for the custom
            ' display key itself is read in this method.
            If temp = "True" Then
                EnableCustomDisplayKey = True
            End If
            If temp = "False" Then
                EnableCustomDisplayKey = False
            End If

            temp = Settings.GetValue("SETTINGS", "SKIPWAITINGKEY")
            ' Uses the same name-to-key table as the two keys above, so "7" gives Keys.D7 and "F5"
            ' gives Keys.F5.
            Select Case temp
                Case "A"
                    SkipWaitingKey = Keys.A
                Case "B"
                    SkipWaitingKey = Keys.B
                Case "C"
                    SkipWaitingKey = Keys.C
                Case "D"
                    SkipWaitingKey = Keys.D
                Case "E"
                    SkipWaitingKey = Keys.E
                Case "F"
                    SkipWaitingKey = Keys.F
                Case "G"
                    SkipWaitingKey = Keys.G
                Case "H"
                    SkipWaitingKey = Keys.H
                Case "I"
                    SkipWaitingKey = Keys.I
                Case "J"
                    SkipWaitingKey = Keys.J
                Case "K"
                    SkipWaitingKey = Keys.K
                Case "L"
                    SkipWaitingKey = Keys.L
                Case "M"
                    SkipWaitingKey = Keys.M
                Case "N"
                    SkipWaitingKey = Keys.N
                Case "O"
                    SkipWaitingKey = Keys.O
                Case "P"
                    SkipWaitingKey = Keys.P
                Case "Q"
                    SkipWaitingKey = Keys.Q
                Case "R"
                    SkipWaitingKey = Keys.R
                Case "S"
                    SkipWaitingKey = Keys.S
                Case "T"
                    SkipWaitingKey = Keys.T
                Case "U"
                    SkipWaitingKey = Keys.U
                Case "V"
                    SkipWaitingKey = Keys.V
                Case "W"
                    SkipWaitingKey = Keys.W
                Case "X"
                    SkipWaitingKey = Keys.X
                Case "Y"
                    SkipWaitingKey = Keys.Y
                Case "Z"
                    SkipWaitingKey = Keys.Z
                Case "F1"
                    SkipWaitingKey = Keys.F1
                Case "F2"
                    SkipWaitingKey = Keys.F2
                Case "F3"
                    SkipWaitingKey = Keys.F3
                Case "F4"
                    SkipWaitingKey = Keys.F4
                Case "F5"
                    SkipWaitingKey = Keys.F5
                Case "F6"
                    SkipWaitingKey = Keys.F6
                Case "F7"
                    SkipWaitingKey = Keys.F7
                Case "F8"
                    SkipWaitingKey = Keys.F8
                Case "F9"
                    SkipWaitingKey = Keys.F9
                Case "F10"
                    SkipWaitingKey = Keys.F10
                Case "F11"
                    SkipWaitingKey = Keys.F11
                Case "F12"
                    SkipWaitingKey = Keys.F12
                Case "1"
                    SkipWaitingKey = Keys.D1
                Case "2"
                    SkipWaitingKey = Keys.D2
                Case "3"
                    SkipWaitingKey = Keys.D3
                Case "4"
                    SkipWaitingKey = Keys.D4
                Case "5"
                    SkipWaitingKey = Keys.D5
                Case "6"
                    SkipWaitingKey = Keys.D6
                Case "7"
                    SkipWaitingKey = Keys.D7
                Case "8"
                    SkipWaitingKey = Keys.D8
                Case "9"
                    SkipWaitingKey = Keys.D9
                Case "0"
                    SkipWaitingKey = Keys.D0
                ' Unlisted text again falls back to L, so with unset values this key can match
                ' ToggleModKey and CustomEnterKey.
                Case Else
                    SkipWaitingKey = Keys.L
            End Select


            temp = Settings.GetValue("SETTINGS", "SKIPTOSPECIFICSTOP")
            ' Exact-match rule as for the other flags; this is the last setting read in the block
            ' restricted by IsPremuim.
            If temp = "True" Then
                SkipToSpecificStop = True
            End If
            If temp = "False" Then
                SkipToSpecificStop = False
            End If
        End If
        ' Set last so it becomes true only when every conversion above has completed without
        ' throwing, whichever branch of IsPremuim was taken.
        SettingsLoaded = True
    End Sub
#End Region

End Class
