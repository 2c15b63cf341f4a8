' Turns key codes into readable labels and holds the PidEnum values.
Imports Microsoft.VisualBasic
Imports System
Imports System.Text.RegularExpressions

Namespace GALRARIX.XKeysCommon
Module XKeysGeneral
    Enum KeyEnum
        ''' <summary>
        ''' These sit far above every key number, so they cannot clash.
        ''' </summary>
        None = 99999
        ProgramSwitch = 90001

        Key0 = 0
        Key1 = 1
        Key2 = 2
        Key3 = 3
        Key4 = 4
        Key5 = 5
        Key8 = 8
        Key9 = 9
        Key10 = 10
        Key11 = 11
        Key12 = 12
        Key13 = 13
        Key16 = 16
        Key17 = 17
        Key18 = 18
        Key19 = 19
        Key20 = 20
        Key21 = 21
        Key24 = 24
        Key25 = 25
        Key26 = 26
        Key27 = 27
        Key28 = 28
        Key29 = 29
    End Enum

    Function KeyCodeToStr(ByVal KeyCode As KeyEnum) As String
        ' Codes without a member, such as 6, give Nothing and thus an empty label.
        Dim str As String = System.Enum.GetName(GetType(KeyEnum), KeyCode)

        If str Is Nothing Then
            Return ""
        End If

        ' Spaces split lowercase-to-uppercase and lowercase-to-digit runs: ProgramSwitch becomes
        ' "Program Switch", Key12 becomes "Key 12".
        str = Regex.Replace(str, "([a-z]+)([A-Z]+)", "$1 $2")

        str = Regex.Replace(str, "([a-z]+)([\d]+)", "$1 $2")
        Return str
    End Function

    Enum PidEnum
        XK_24_PID_1 = &H405
        XK_24_PID_2 = &H404
        XK_24_PID_3 = &H403
        XK_24_PID_4 = &H4E1

        XK_24_ANDROID_PID_1 = &H49C
        XK_24_ANDROID_PID_2 = &H49D
        XK_24_ANDROID_PID_3 = &H49E
        XK_24_ANDROID_PID_4 = &H49F
    End Enum
End Module
End Namespace
