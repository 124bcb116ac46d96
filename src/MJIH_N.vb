''' <summary>
''' MJ hentaigana table (excerpt), in the record format of MJ602_N.
''' </summary>
Module MJIH_N

    Public Const TextData As String =
        "1,MJ090023,U+1B017,,,,,,,,,,/" &
        "2,MJ090024,U+1B018,,,,,,,,,,/" &
        "3,MJ090025,U+1B019,,,,,,,,,,/" &
        "4,MJ090026,U+1B01A,,,,,,,,,,/" &
        "5,MJ090163,U+1B09E,,,,,,,,,,/" &
        "6,MJ090164,U+1B09F,,,,,,,,,,"

End Module
