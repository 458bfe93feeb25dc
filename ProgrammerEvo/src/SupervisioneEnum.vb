''' <summary>
''' Values are explicit: the four intervals take 0 to 3, and sOFF is 4.
''' </summary>
Friend Enum SupervisioneEnum
    sOFF = 4
    s5min = 0
    s10min = 1
    s20min = 2
    s60min = 3
End Enum
