' Builds the captions of the sixteen port-configuration buttons from the per-port mode table and
' gain values, and opens or closes the link to the hardware through either a PCAN channel or the
' serial gateway. UpdateMainPortText reads HardwareID to decide how each PortConfig entry is read
' (output mode, input mode or combined mode), then writes the results to bCnfg1A through bCnfg8B.
' The connect button, Disconnect and FormClosing share the Connected and UsePCAN flags. UsePCAN
' picks the path when connecting, and a running tmrRead marks the PCAN path as the active one.
' Disconnect re-reads the device choice afterwards, so the next connect uses the current setting.
Imports System.IO.Ports

Imports System.Net.Sockets

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes all sixteen configuration button captions from PortConfig, Kp, Ki and the counter
    ''' set points. Call it again whenever HardwareID or any of those values changes, because
    ''' nothing here caches the previous text.
    ''' </summary>
    Public Sub UpdateMainPortText()
        Dim OutMode As OutModes
        Dim InMode As InModes
        Dim IDMode As IDModes
        ' VB array bounds are inclusive, so n(16) holds 17 strings. Only slots 0 to 15 are copied
        ' to buttons.
        Dim n(16) As String
        ' Every slot starts as "Disabled" so that slots a hardware case does not write keep that
        ' caption. This covers all slots for IDs 6, 43, 44 and any ID without a Case, and slots 8
        ' to 15 for IDs 41, 45 and 81.
        n(0) = "Disabled"
        n(1) = "Disabled"
        n(2) = "Disabled"
        n(3) = "Disabled"
        n(4) = "Disabled"
        n(5) = "Disabled"
        n(6) = "Disabled"
        n(7) = "Disabled"
        n(8) = "Disabled"
        n(9) = "Disabled"
        n(10) = "Disabled"
        n(11) = "Disabled"
        n(12) = "Disabled"
        n(13) = "Disabled"
        n(14) = "Disabled"
        n(15) = "Disabled"

        ' Each hardware ID has its own port layout. The same PortConfig number is cast to
        ' OutModes, InModes or IDModes depending on the case, so one stored value can show
        ' different names on different hardware. A value with no matching enum member comes out of
        ' ToString as its plain number.
        Select Case HardwareID
            Case 1
                ' For hardware 1, slots 0 to 7 are outputs and slots 8 to 15 are inputs. Each
                ' output slot uses the gains with its own index.
                OutMode = PortConfig(0)
                If (OutMode = OutModes.PWMi) Then
                    ' A PWMi output shows its gains instead of a mode name: strP, then Kp as a
                    ' Decimal with two places, then strI, then Ki the same way. For example, Kp
                    ' "2.5" and Ki "0.1" give strP & "2.50" & strI & "0.10". Decimal.Parse follows
                    ' the current culture and throws if a gain is not a number.
                    n(0) = strP & Decimal.Parse(Kp(0)).ToString("0.00") & strI & Decimal.Parse(Ki(0)).ToString("0.00")
                Else
                    n(0) = OutMode.ToString
                End If
                OutMode = PortConfig(1)
                If (OutMode = OutModes.PWMi) Then
                    n(1) = strP & Decimal.Parse(Kp(1)).ToString("0.00") & strI & Decimal.Parse(Ki(1)).ToString("0.00")
                Else
                    n(1) = OutMode.ToString
                End If
                OutMode = PortConfig(2)
                If (OutMode = OutModes.PWMi) Then
                    n(2) = strP & Decimal.Parse(Kp(2)).ToString("0.00") & strI & Decimal.Parse(Ki(2)).ToString("0.00")
                Else
                    n(2) = OutMode.ToString
                End If
                OutMode = PortConfig(3)
                If (OutMode = OutModes.PWMi) Then
                    n(3) = strP & Decimal.Parse(Kp(3)).ToString("0.00") & strI & Decimal.Parse(Ki(3)).ToString("0.00")
                Else
                    n(3) = OutMode.ToString
                End If
                OutMode = PortConfig(4)
                If (OutMode = OutModes.PWMi) Then
                    n(4) = strP & Decimal.Parse(Kp(4)).ToString("0.00") & strI & Decimal.Parse(Ki(4)).ToString("0.00")
                Else
                    n(4) = OutMode.ToString
                End If
                OutMode = PortConfig(5)
                If (OutMode = OutModes.PWMi) Then
                    n(5) = strP & Decimal.Parse(Kp(5)).ToString("0.00") & strI & Decimal.Parse(Ki(5)).ToString("0.00")
                Else
                    n(5) = OutMode.ToString
                End If
                OutMode = PortConfig(6)
                If (OutMode = OutModes.PWMi) Then
                    n(6) = strP & Decimal.Parse(Kp(6)).ToString("0.00") & strI & Decimal.Parse(Ki(6)).ToString("0.00")
                Else
                    n(6) = OutMode.ToString
                End If
                OutMode = PortConfig(7)
                If (OutMode = OutModes.PWMi) Then
                    n(7) = strP & Decimal.Parse(Kp(7)).ToString("0.00") & strI & Decimal.Parse(Ki(7)).ToString("0.00")
                Else
                    n(7) = OutMode.ToString
                End If
                ' Input names have underscores turned into spaces for display, so a member named
                ' A_B is shown as "A B".
                InMode = PortConfig(8)
                n(8) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(9)
                n(9) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(10)
                n(10) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(11)
                n(11) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(12)
                ' On this layout, only slots 12 and 14 (buttons 7A and 8A) can be counters. 7A
                ' shows CntSetPoint7 and 8A shows CntSetPoint8 instead of the mode name.
                If (InMode = InModes.Counter) Then
                    n(12) = "Counter Set Point: " & CntSetPoint7
                Else
                    n(12) = InMode.ToString.Replace("_", " ")
                End If
                InMode = PortConfig(13)
                n(13) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(14)
                If (InMode = InModes.Counter) Then
                    n(14) = "Counter Set Point: " & CntSetPoint8
                Else
                    n(14) = InMode.ToString.Replace("_", " ")
                End If
                InMode = PortConfig(15)
                n(15) = InMode.ToString.Replace("_", " ")
            Case 2
                ' Hardware 2 treats all sixteen slots as inputs. It shows no gains, and the
                ' counter rule for slots 12 and 14 is the same as for hardware 1.
                InMode = PortConfig(0)
                n(0) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(1)
                n(1) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(2)
                n(2) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(3)
                n(3) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(4)
                n(4) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(5)
                n(5) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(6)
                n(6) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(7)
                n(7) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(8)
                n(8) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(9)
                n(9) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(10)
                n(10) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(11)
                n(11) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(12)
                If (InMode = InModes.Counter) Then
                    n(12) = "Counter Set Point: " & CntSetPoint7
                Else
                    n(12) = InMode.ToString.Replace("_", " ")
                End If
                InMode = PortConfig(13)
                n(13) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(14)
                If (InMode = InModes.Counter) Then
                    n(14) = "Counter Set Point: " & CntSetPoint8
                Else
                    n(14) = InMode.ToString.Replace("_", " ")
                End If
                InMode = PortConfig(15)
                n(15) = InMode.ToString.Replace("_", " ")
            Case 3
                ' Hardware 3 treats all sixteen slots as outputs with per-slot gains. Slots 0 and
                ' 4 show the fixed text "OnOff" for any mode other than PWMi, whatever PortConfig
                ' holds.
                OutMode = PortConfig(0)
                If (OutMode = OutModes.PWMi) Then
                    n(0) = strP & Decimal.Parse(Kp(0)).ToString("0.00") & strI & Decimal.Parse(Ki(0)).ToString("0.00")
                Else
                    n(0) = "OnOff"
                End If
                OutMode = PortConfig(1)
                If (OutMode = OutModes.PWMi) Then
                    n(1) = strP & Decimal.Parse(Kp(1)).ToString("0.00") & strI & Decimal.Parse(Ki(1)).ToString("0.00")
                Else
                    n(1) = OutMode.ToString
                End If
                OutMode = PortConfig(2)
                If (OutMode = OutModes.PWMi) Then
                    n(2) = strP & Decimal.Parse(Kp(2)).ToString("0.00") & strI & Decimal.Parse(Ki(2)).ToString("0.00")
                Else
                    n(2) = OutMode.ToString
                End If
                OutMode = PortConfig(3)
                If (OutMode = OutModes.PWMi) Then
                    n(3) = strP & Decimal.Parse(Kp(3)).ToString("0.00") & strI & Decimal.Parse(Ki(3)).ToString("0.00")
                Else
                    n(3) = OutMode.ToString
                End If
                OutMode = PortConfig(4)
                If (OutMode = OutModes.PWMi) Then
                    n(4) = strP & Decimal.Parse(Kp(4)).ToString("0.00") & strI & Decimal.Parse(Ki(4)).ToString("0.00")
                Else
                    n(4) = "OnOff"
                End If
                OutMode = PortConfig(5)
                If (OutMode = OutModes.PWMi) Then
                    n(5) = strP & Decimal.Parse(Kp(5)).ToString("0.00") & strI & Decimal.Parse(Ki(5)).ToString("0.00")
                Else
                    n(5) = OutMode.ToString
                End If
                OutMode = PortConfig(6)
                If (OutMode = OutModes.PWMi) Then
                    n(6) = strP & Decimal.Parse(Kp(6)).ToString("0.00") & strI & Decimal.Parse(Ki(6)).ToString("0.00")
                Else
                    n(6) = OutMode.ToString
                End If
                OutMode = PortConfig(7)
                If (OutMode = OutModes.PWMi) Then
                    n(7) = strP & Decimal.Parse(Kp(7)).ToString("0.00") & strI & Decimal.Parse(Ki(7)).ToString("0.00")
                Else
                    n(7) = OutMode.ToString
                End If
                OutMode = PortConfig(8)
                If (OutMode = OutModes.PWMi) Then
                    n(8) = strP & Decimal.Parse(Kp(8)).ToString("0.00") & strI & Decimal.Parse(Ki(8)).ToString("0.00")
                Else
                    n(8) = OutMode.ToString
                End If
                OutMode = PortConfig(9)
                If (OutMode = OutModes.PWMi) Then
                    n(9) = strP & Decimal.Parse(Kp(9)).ToString("0.00") & strI & Decimal.Parse(Ki(9)).ToString("0.00")
                Else
                    n(9) = OutMode.ToString
                End If
                OutMode = PortConfig(10)
                If (OutMode = OutModes.PWMi) Then
                    n(10) = strP & Decimal.Parse(Kp(10)).ToString("0.00") & strI & Decimal.Parse(Ki(10)).ToString("0.00")
                Else
                    n(10) = OutMode.ToString
                End If
                OutMode = PortConfig(11)
                If (OutMode = OutModes.PWMi) Then
                    n(11) = strP & Decimal.Parse(Kp(11)).ToString("0.00") & strI & Decimal.Parse(Ki(11)).ToString("0.00")
                Else
                    n(11) = OutMode.ToString
                End If
                OutMode = PortConfig(12)
                If (OutMode = OutModes.PWMi) Then
                    n(12) = strP & Decimal.Parse(Kp(12)).ToString("0.00") & strI & Decimal.Parse(Ki(12)).ToString("0.00")
                Else
                    n(12) = OutMode.ToString
                End If
                OutMode = PortConfig(13)
                If (OutMode = OutModes.PWMi) Then
                    n(13) = strP & Decimal.Parse(Kp(13)).ToString("0.00") & strI & Decimal.Parse(Ki(13)).ToString("0.00")
                Else
                    n(13) = OutMode.ToString
                End If
                OutMode = PortConfig(14)
                If (OutMode = OutModes.PWMi) Then
                    n(14) = strP & Decimal.Parse(Kp(14)).ToString("0.00") & strI & Decimal.Parse(Ki(14)).ToString("0.00")
                Else
                    n(14) = OutMode.ToString
                End If
                OutMode = PortConfig(15)
                If (OutMode = OutModes.PWMi) Then
                    n(15) = strP & Decimal.Parse(Kp(15)).ToString("0.00") & strI & Decimal.Parse(Ki(15)).ToString("0.00")
                Else
                    n(15) = OutMode.ToString
                End If
            Case 4
                ' Hardware 4 shares gains between neighbouring slots: slot k reads Kp and Ki at
                ' index k \ 2. For example, slots 4 and 5 both show Kp(2) and Ki(2). Slots 0, 1, 4
                ' and 5 show "OnOff" when not PWMi.
                OutMode = PortConfig(0)
                If (OutMode = OutModes.PWMi) Then
                    ' Slots 0 and 1 both read index 0 of the gain arrays.
                    n(0) = strP & Decimal.Parse(Kp(0)).ToString("0.00") & strI & Decimal.Parse(Ki(0)).ToString("0.00")
                Else
                    n(0) = "OnOff"
                End If
                OutMode = PortConfig(1)
                If (OutMode = OutModes.PWMi) Then
                    n(1) = strP & Decimal.Parse(Kp(0)).ToString("0.00") & strI & Decimal.Parse(Ki(0)).ToString("0.00")
                Else
                    n(1) = "OnOff"
                End If
                OutMode = PortConfig(2)
                If (OutMode = OutModes.PWMi) Then
                    n(2) = strP & Decimal.Parse(Kp(1)).ToString("0.00") & strI & Decimal.Parse(Ki(1)).ToString("0.00")
                Else
                    n(2) = OutMode.ToString
                End If
                OutMode = PortConfig(3)
                If (OutMode = OutModes.PWMi) Then
                    n(3) = strP & Decimal.Parse(Kp(1)).ToString("0.00") & strI & Decimal.Parse(Ki(1)).ToString("0.00")
                Else
                    n(3) = OutMode.ToString
                End If
                OutMode = PortConfig(4)
                If (OutMode = OutModes.PWMi) Then
                    n(4) = strP & Decimal.Parse(Kp(2)).ToString("0.00") & strI & Decimal.Parse(Ki(2)).ToString("0.00")
                Else
                    n(4) = "OnOff"
                End If
                OutMode = PortConfig(5)
                If (OutMode = OutModes.PWMi) Then
                    n(5) = strP & Decimal.Parse(Kp(2)).ToString("0.00") & strI & Decimal.Parse(Ki(2)).ToString("0.00")
                Else
                    n(5) = "OnOff"
                End If
                OutMode = PortConfig(6)
                If (OutMode = OutModes.PWMi) Then
                    n(6) = strP & Decimal.Parse(Kp(3)).ToString("0.00") & strI & Decimal.Parse(Ki(3)).ToString("0.00")
                Else
                    n(6) = OutMode.ToString
                End If
                OutMode = PortConfig(7)
                If (OutMode = OutModes.PWMi) Then
                    n(7) = strP & Decimal.Parse(Kp(3)).ToString("0.00") & strI & Decimal.Parse(Ki(3)).ToString("0.00")
                Else
                    n(7) = OutMode.ToString
                End If
                OutMode = PortConfig(8)
                If (OutMode = OutModes.PWMi) Then
                    n(8) = strP & Decimal.Parse(Kp(4)).ToString("0.00") & strI & Decimal.Parse(Ki(4)).ToString("0.00")
                Else
                    n(8) = OutMode.ToString
                End If
                OutMode = PortConfig(9)
                If (OutMode = OutModes.PWMi) Then
                    n(9) = strP & Decimal.Parse(Kp(4)).ToString("0.00") & strI & Decimal.Parse(Ki(4)).ToString("0.00")
                Else
                    n(9) = OutMode.ToString
                End If
                OutMode = PortConfig(10)
                If (OutMode = OutModes.PWMi) Then
                    n(10) = strP & Decimal.Parse(Kp(5)).ToString("0.00") & strI & Decimal.Parse(Ki(5)).ToString("0.00")
                Else
                    n(10) = OutMode.ToString
                End If
                OutMode = PortConfig(11)
                If (OutMode = OutModes.PWMi) Then
                    n(11) = strP & Decimal.Parse(Kp(5)).ToString("0.00") & strI & Decimal.Parse(Ki(5)).ToString("0.00")
                Else
                    n(11) = OutMode.ToString
                End If
                OutMode = PortConfig(12)
                If (OutMode = OutModes.PWMi) Then
                    n(12) = strP & Decimal.Parse(Kp(6)).ToString("0.00") & strI & Decimal.Parse(Ki(6)).ToString("0.00")
                Else
                    n(12) = OutMode.ToString
                End If
                OutMode = PortConfig(13)
                If (OutMode = OutModes.PWMi) Then
                    n(13) = strP & Decimal.Parse(Kp(6)).ToString("0.00") & strI & Decimal.Parse(Ki(6)).ToString("0.00")
                Else
                    n(13) = OutMode.ToString
                End If
                OutMode = PortConfig(14)
                If (OutMode = OutModes.PWMi) Then
                    n(14) = strP & Decimal.Parse(Kp(7)).ToString("0.00") & strI & Decimal.Parse(Ki(7)).ToString("0.00")
                Else
                    n(14) = OutMode.ToString
                End If
                OutMode = PortConfig(15)
                If (OutMode = OutModes.PWMi) Then
                    n(15) = strP & Decimal.Parse(Kp(7)).ToString("0.00") & strI & Decimal.Parse(Ki(7)).ToString("0.00")
                Else
                    n(15) = OutMode.ToString
                End If
            Case 5
                ' Hardware 5 has no PWMi branch, so gains are never shown. Slots 0 and 4 always
                ' read "OnOff"; the PortConfig value read into OutMode just before them does not
                ' change the caption.
                OutMode = PortConfig(0)
                n(0) = "OnOff"
                OutMode = PortConfig(1)
                n(1) = OutMode.ToString
                OutMode = PortConfig(2)
                n(2) = OutMode.ToString
                OutMode = PortConfig(3)
                n(3) = OutMode.ToString
                OutMode = PortConfig(4)
                n(4) = "OnOff"
                OutMode = PortConfig(5)
                n(5) = OutMode.ToString
                OutMode = PortConfig(6)
                n(6) = OutMode.ToString
                OutMode = PortConfig(7)
                n(7) = OutMode.ToString
                OutMode = PortConfig(8)
                n(8) = OutMode.ToString
                OutMode = PortConfig(9)
                n(9) = OutMode.ToString
                OutMode = PortConfig(10)
                n(10) = OutMode.ToString
                OutMode = PortConfig(11)
                n(11) = OutMode.ToString
                OutMode = PortConfig(12)
                n(12) = OutMode.ToString
                OutMode = PortConfig(13)
                n(13) = OutMode.ToString
                OutMode = PortConfig(14)
                n(14) = OutMode.ToString
                OutMode = PortConfig(15)
                n(15) = OutMode.ToString
            Case 7
                ' Hardware 7 alternates by slot: even slots are read as outputs and odd slots as
                ' inputs. Each A button therefore shows an output name and each B button an input
                ' name.
                OutMode = PortConfig(0)
                n(0) = OutMode.ToString
                InMode = PortConfig(1)
                n(1) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(2)
                n(2) = OutMode.ToString
                InMode = PortConfig(3)
                n(3) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(4)
                n(4) = OutMode.ToString
                InMode = PortConfig(5)
                n(5) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(6)
                n(6) = OutMode.ToString
                InMode = PortConfig(7)
                n(7) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(8)
                n(8) = OutMode.ToString
                InMode = PortConfig(9)
                n(9) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(10)
                n(10) = OutMode.ToString
                InMode = PortConfig(11)
                n(11) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(12)
                n(12) = OutMode.ToString
                InMode = PortConfig(13)
                n(13) = InMode.ToString.Replace("_", " ")
                OutMode = PortConfig(14)
                n(14) = OutMode.ToString
                InMode = PortConfig(15)
                n(15) = InMode.ToString.Replace("_", " ")
            Case 41
                ' Hardware 41 uses the combined IDModes enum and only slots 0 to 7, so buttons 5A
                ' to 8B stay "Disabled". Slots 0 to 3 can show gains, and slots 4 to 7 can show
                ' counter set points.
                IDMode = PortConfig(0)
                If (IDMode = IDModes.PWMi) Then
                    n(0) = strP & Decimal.Parse(Kp(0)).ToString("0.00") & strI & Decimal.Parse(Ki(0)).ToString("0.00")
                Else
                    n(0) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(1)
                If (IDMode = IDModes.PWMi) Then
                    n(1) = strP & Decimal.Parse(Kp(1)).ToString("0.00") & strI & Decimal.Parse(Ki(1)).ToString("0.00")
                Else
                    n(1) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(2)
                If (IDMode = IDModes.PWMi) Then
                    n(2) = strP & Decimal.Parse(Kp(2)).ToString("0.00") & strI & Decimal.Parse(Ki(2)).ToString("0.00")
                Else
                    n(2) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(3)
                If (IDMode = IDModes.PWMi) Then
                    n(3) = strP & Decimal.Parse(Kp(3)).ToString("0.00") & strI & Decimal.Parse(Ki(3)).ToString("0.00")
                Else
                    n(3) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(4)
                ' Slots 4 and 5 both report CntSetPoint7, and slots 6 and 7 both report
                ' CntSetPoint8. On this hardware, buttons 3A/3B and 4A/4B carry the counter values
                ' instead of 7A and 8A.
                If (IDMode = IDModes.Counter) Then
                    n(4) = "Counter Set Point: " & CntSetPoint7
                Else
                    n(4) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(5)
                If (IDMode = IDModes.Counter) Then
                    n(5) = "Counter Set Point: " & CntSetPoint7
                Else
                    n(5) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(6)
                If (IDMode = IDModes.Counter) Then
                    n(6) = "Counter Set Point: " & CntSetPoint8
                Else
                    n(6) = IDMode.ToString.Replace("_", " ")
                End If
                IDMode = PortConfig(7)
                If (IDMode = IDModes.Counter) Then
                    n(7) = "Counter Set Point: " & CntSetPoint8
                Else
                    n(7) = IDMode.ToString.Replace("_", " ")
                End If
            Case 42
                ' Hardware 42 uses the same all-input layout and counter slots as hardware 2.
                InMode = PortConfig(0)
                n(0) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(1)
                n(1) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(2)
                n(2) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(3)
                n(3) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(4)
                n(4) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(5)
                n(5) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(6)
                n(6) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(7)
                n(7) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(8)
                n(8) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(9)
                n(9) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(10)
                n(10) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(11)
                n(11) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(12)
                If (InMode = InModes.Counter) Then
                    n(12) = "Counter Set Point: " & CntSetPoint7
                Else
                    n(12) = InMode.ToString.Replace("_", " ")
                End If
                InMode = PortConfig(13)
                n(13) = InMode.ToString.Replace("_", " ")
                InMode = PortConfig(14)
                If (InMode = InModes.Counter) Then
                    n(14) = "Counter Set Point: " & CntSetPoint8
                Else
                    n(14) = InMode.ToString.Replace("_", " ")
                End If
                InMode = PortConfig(15)
                n(15) = InMode.ToString.Replace("_", " ")
            Case 45
                ' Hardware 45 shows only the eight IDModes names for slots 0 to 7, with no gains
                ' or counter set points.
                IDMode = PortConfig(0)
                n(0) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(1)
                n(1) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(2)
                n(2) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(3)
                n(3) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(4)
                n(4) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(5)
                n(5) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(6)
                n(6) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(7)
                n(7) = IDMode.ToString.Replace("_", " ")
            Case 81
                ' Hardware 81 can show gains on slots 0 to 3. Its non-PWMi names there are shown
                ' without the underscore replacement, while slots 4 to 7 get it.
                IDMode = PortConfig(0)
                If (IDMode = IDModes.PWMi) Then
                    n(0) = strP & Decimal.Parse(Kp(0)).ToString("0.00") & strI & Decimal.Parse(Ki(0)).ToString("0.00")
                Else
                    n(0) = IDMode.ToString
                End If
                IDMode = PortConfig(1)
                If (IDMode = IDModes.PWMi) Then
                    n(1) = strP & Decimal.Parse(Kp(1)).ToString("0.00") & strI & Decimal.Parse(Ki(1)).ToString("0.00")
                Else
                    n(1) = IDMode.ToString
                End If
                IDMode = PortConfig(2)
                If (IDMode = IDModes.PWMi) Then
                    n(2) = strP & Decimal.Parse(Kp(2)).ToString("0.00") & strI & Decimal.Parse(Ki(2)).ToString("0.00")
                Else
                    n(2) = IDMode.ToString
                End If
                IDMode = PortConfig(3)
                If (IDMode = IDModes.PWMi) Then
                    n(3) = strP & Decimal.Parse(Kp(3)).ToString("0.00") & strI & Decimal.Parse(Ki(3)).ToString("0.00")
                Else
                    n(3) = IDMode.ToString
                End If
                IDMode = PortConfig(4)
                n(4) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(5)
                n(5) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(6)
                n(6) = IDMode.ToString.Replace("_", " ")
                IDMode = PortConfig(7)
                n(7) = IDMode.ToString.Replace("_", " ")
            ' These IDs set no slots, so every button reads "Disabled".
            Case 6
            Case 43
            Case 44
        End Select

        ' Slot 2k goes to button bCnfg(k+1)A and slot 2k+1 to bCnfg(k+1)B. For example, slot 9
        ' lands on bCnfg5B, and slot 14 on bCnfg8A.
        bCnfg1A.Text = n(0)
        bCnfg1B.Text = n(1)
        bCnfg2A.Text = n(2)
        bCnfg2B.Text = n(3)
        bCnfg3A.Text = n(4)
        bCnfg3B.Text = n(5)
        bCnfg4A.Text = n(6)
        bCnfg4B.Text = n(7)
        bCnfg5A.Text = n(8)
        bCnfg5B.Text = n(9)
        bCnfg6A.Text = n(10)
        bCnfg6B.Text = n(11)
        bCnfg7A.Text = n(12)
        bCnfg7B.Text = n(13)
        bCnfg8A.Text = n(14)
        bCnfg8B.Text = n(15)
    End Sub


#Region "Connect"

    ''' <summary>
    ''' Connects through PCAN (settings device not 0) or the serial gateway, or disconnects when
    ''' connected.
    ''' </summary>
    Private Sub tsConnect_Click(sender As Object, e As EventArgs) Handles tsConnect.Click
        ' The same button toggles the link. Any active connection is closed first, whichever path
        ' opened it.
        If Connected Then
            Disconnect()
        ElseIf UsePCAN Then
            ' The bit rate is applied before Initialize, which is passed m_Baudrate. This way the
            ' channel opens at the rate chosen in settings.
            SetPCANBaud(MyBitRate)
            Dim status As Peak.Can.Basic.TPCANStatus = Peak.Can.Basic.PCANBasic.Initialize(m_PcanHandle, m_Baudrate)
            ' Connected is only set after the PCAN library reports success. A failed attempt
            ' leaves the form disconnected and the timer stopped.
            If status = Peak.Can.Basic.TPCANStatus.PCAN_ERROR_OK Then
                Connected = True
                ' tmrRead does the reading and sending on this path. Its running state is also
                ' what Disconnect uses to recognise a PCAN connection.
                tmrRead.Start()
                ' Hex gives the channel handle in hexadecimal digits; for example, a handle of 81
                ' is shown as "51h".
                tsStatus.Text = "Connected PCAN channel " & Hex(m_PcanHandle) & "h at " & MyBitRate & " bit/s"
            Else
                ' The library's error code is turned into text and shown to the user. No retry is
                ' made.
                MsgBox(GetFormatedError(status), vbExclamation)
                tsStatus.Text = "Disconnected"
            End If
        Else
            ' The serial path hands opening, and the Connected flag, to ConnectCOM. The status bar
            ' then shows whatever message that transfer code left.
            ConnectCOM(True)
            tsStatus.Text = TransferStatusMsg
        End If
        ' The caption is worked out from Connected after the attempt. It therefore follows the
        ' state whichever path left, including a failed connect.
        tsConnect.Text = If(Connected, "Disconnect", "Connect")
    End Sub

    Private Sub Disconnect()
        ' Nothing is done when already disconnected, so the method can be called from the close
        ' handler without any check.
        If Not Connected Then Exit Sub
        ' Only the PCAN path starts tmrRead, so a running timer means the PCAN channel is the open
        ' link. Otherwise the serial gateway is assumed.
        If tmrRead.Enabled Then
            ' The timer is stopped before the channel is released, so no tick calls ReadMessages
            ' or TransmitTask on an uninitialised handle.
            tmrRead.Stop()
            Connected = False
            ' The PCAN handle is given back to the library. A later connect initialises it again
            ' from scratch.
            Peak.Can.Basic.PCANBasic.Uninitialize(m_PcanHandle)
            tsStatus.Text = "Disconnected"
        Else
            ' Closing the serial link, and clearing Connected, is left to ConnectCOM(False).
            ConnectCOM(False)
            tsStatus.Text = TransferStatusMsg
        End If
        ' The caption is reset to "Connect" on both paths, even if the serial close left Connected
        ' set.
        tsConnect.Text = "Connect"
        ' A device chosen in Settings while connected applies from here on.
        UsePCAN = (MyCanDevice <> 0)
    End Sub

    ''' <summary>
    ''' The PCAN path's service: what COMService does for the serial gateway.
    ''' </summary>
    Private Sub tmrRead_Tick(sender As Object, e As EventArgs) Handles tmrRead.Tick
        ' Each tick first handles incoming CAN messages and then runs the send step. Replies read
        ' in one tick can therefore be acted on in the same tick.
        ReadMessages()
        TransmitTask()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes whichever link is open before the form goes away. The PCAN channel is released
        ' and the polling timer stops first.
        Disconnect()
    End Sub

#End Region

End Class
