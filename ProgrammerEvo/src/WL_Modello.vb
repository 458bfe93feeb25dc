''' <summary>
''' Models number implicitly from 0 for WL04 to 4 for WL40, while NotUsed is fixed at 255.
''' </summary>
Friend Enum WL_Modello
    WL04
    WL16
    WLHB
    WL24
    WL40
    NotUsed = 255
End Enum
