''' <summary>
''' Kana and hentaigana followed by a combining (han)dakuten (excerpt), in the record format of
''' MJ602_N; the whole sequence stands in the IVS field.
''' </summary>
Module DAKUTEN_N

    Public Const TextData As String =
        "1,DK000001,,304B_3099,,,,,,,,,/" &
        "2,DK000002,,306F_3099,,,,,,,,,/" &
        "3,DK000003,,306F_309A,,,,,,,,,/" &
        "4,DK000004,,1B017_3099,,,,,,,,,/" &
        "5,DK000005,,1B09E_3099,,,,,,,,,/" &
        "6,DK000006,,1B09E_309A,,,,,,,,,"

End Module
