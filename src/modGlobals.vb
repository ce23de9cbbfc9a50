''' <summary>
''' The values that the forms and modules share.
''' </summary>
Module modGlobals
    ' The registry application name of the active preset: ProductName & "\" & the preset's name.
    Public CurrentPreset As String = Application.ProductName & "\Default"
    ' The section of the active equalizer memory: "Controls", "Controls2", "Controls3" or "Controls4".
    Public ControlGroup As String = "Controls"

    Public LicenseGood As Boolean
    Public AppStartTime As Date
    Public AppEndTime As Date

    Public RadioInTx As Boolean
    Public IdBeingSent As Boolean

    ' Column 0 is the name shown in Settings, column 1 the radio's default CI-V address in hex.
    ' Rows 0 to 2 are the serial lines; the rest key the radio by command, through HRD for the
    ' HRD rows.
    Public TransmitSignals(,) As String = {
        {"RTS", "00"},
        {"DTR", "00"},
        {"RTS & DTR", "00"},
        {"Icom IC-7300", "94"},
        {"Icom IC-7610", "98"},
        {"Icom IC-9700", "A2"},
        {"Icom IC-706", "58"},
        {"Ic (Other)", "00"},
        {"Kenwood", "00"},
        {"Elecraft", "00"},
        {"Yaesu FT-857/897", "00"},
        {"Yaesu FT-920", "00"},
        {"Yaesu FT-1000", "00"},
        {"Yaesu FT-991 (CAT)", "00"},
        {"Flex PowerSDR", "00"},
        {"Flex SmartSDR", "00"},
        {"HRD", "00"},
        {"HRD DATA", "00"}}
End Module
