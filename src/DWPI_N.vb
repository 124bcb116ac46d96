''' <summary>
''' GJ glyph table (excerpt): sequences of the same bases that MJ602_N does not hold, in its
''' record format.
''' </summary>
Module DWPI_N

    Public Const TextData As String =
        "1,GJ000001,,29E3D_E0100,,,,,,,,,/" &
        "2,GJ000002,,9F4B_E0100,,,,,,,,,/" &
        "3,GJ000003,,845B_E0100,,,,,,,,,/" &
        "4,GJ000004,,845B_E0101,,,,,,,,,"

End Module
