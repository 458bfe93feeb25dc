''' <summary>
''' Members take implicit values from zero in order, so Hybrid is 0 and TEL7 is 12.
''' </summary>
Friend Enum HATypes
    Hybrid  'developer only
    MC1
    MC2CH1
    MC2CH2
    IRI
    IREXT
    IRTEATRO
    SIR
    USCGEN
    TEL1
    TEL4
    TEL5  '(2.92)
    TEL7 '(2.87)
End Enum
