Option Strict Off
Option Explicit On

''' <summary>
''' Identificatori dei record del file .dat (il primo byte di ogni blocco, cioè l'IDChar della
''' classe che lo scrive) letti da CCentrale.Carica, e i tipi di modulo esterno che usa.
''' </summary>
Module UserCE64

    Public Const NULLO As Char = ChrW(0)
    Public Const VUOTO As Char = NULLO
    Public Const AREA As Char = "A"c
    Public Const PARTIZIONE As Char = "P"c
    Public Const LINEA As Char = "L"c
    Public Const USCITA As Char = "U"c
    Public Const INPUT As Char = "I"c
    Public Const OUTPUT As Char = "O"c
    Public Const TASTIERA As Char = "T"c
    Public Const INSERITORE As Char = "C"c
    Public Const MICROFONO As Char = "H"c
    Public Const UTENTE As Char = "X"c
    Public Const NUMERO As Char = "R"c
    Public Const PROGR_ORARIO As Char = "G"c
    Public Const FESTA As Char = "F"c
    Public Const AZIONE As Char = "Z"c
    Public Const RILEVATORE As Char = "N"c
    Public Const CANALE As Char = "N"c
    Public Const COMBINATORE As Char = "D"c
    Public Const TAG As Char = "E"c
    Public Const SERIALS As Char = "Q"c
    Public Const MPE As Char = "W"c
    Public Const ModuloLAN As Char = "l"c
    Public Const MODULO_WL_CODE As Char = "w"c
    Public Const WL_BUS_SENSOR_CODE As Char = "s"c
    Public Const WL_BUS_SIRENA_CODE As Char = "u"c
    Public Const WL_BUD_COMBINATORE_CODE As Char = "t"c
    Public Const WL_BUS_BANDIERA_CODE As Char = "k"c
    Public Const MODULO_WL_VIRTUALE_CODE As Char = "v"c
    Public Const EVENTO As Char = "e"c
    Public Const SMS As Char = "m"c

    'CModuloEsterno.Tipo: modulo wireless, e tipo da ricreare con ChangeMPEType dopo la lettura
    Public Const COMUNICATORE As Byte = 2
    Public Const TIPO_DA_RIPOSIZIONARE As Byte = 255

End Module
