' Reads per-module presence and exclusion bitmasks from binary data files and copies them onto the
' module objects that CCentrale holds in mTastiere, mInseritori, mModuliInput, mModuliOutput and
' mModuliAudio, and onto the objects returned by GetMPE. LeggiInfoModuliNP reads one 12-byte
' record for a single family. For input and output modules it also marks as undefined the lines
' and outputs that belong to absent modules. LeggiInfoModuliALL reads ten 8-byte records from
' ModPres.dat in one pass and only updates Escluso and Presente. Both methods overwrite the class
' members NumRK and CodOp from the file header and reuse the shared Lcl* members as scratch
' references.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports ProgrammerEvo.CE64TDriver
Imports ProgrammerEvo.Costanti
Imports ProgrammerEvo.modCE64

Partial Friend Class CCentrale


    ''' <summary>
    ''' ritorna True dopo aver caricato le info dei moduli present/esc, sia da CE64.dat o da Mpres.dat
    ''' </summary>
    Public Function LeggiInfoModuliNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        ' Opens nomefile, decodes two 32-bit masks from bytes 5 to 12, and applies bit j to item
        ' j+1 of the collection chosen by family. A family value not listed in the Select does
        ' nothing. Any I/O or cast error propagates to the caller.
        Dim nfile As Short
        Dim j As Short

        Dim Indirizzo_L As Byte
        Dim Indirizzo_H As Byte
        Dim Lunghezza As Byte
        Dim Tipo As Byte
        Dim Dato01 As Byte
        Dim Dato02 As Byte
        Dim Dato03 As Byte
        Dim Dato04 As Byte
        Dim Dato05 As Byte

        ' Each pair holds the present mask and the excluded mask for one family. Bit j of a mask
        ' refers to the module at collection position j+1.
        Dim ModuliPresTast As Integer
        Dim ModuliEscTast As Integer
        Dim ModuliPresInse As Integer
        Dim ModuliEscInse As Integer
        Dim ModuliPresMOD_IO As Integer
        Dim ModuliEscMOD_IO As Integer
        Dim ModuliPresAudio As Integer
        Dim ModuliEscAudio As Integer
        Dim ModuliPresMPE As Integer
        Dim ModuliEscMPE As Integer

        ' Each Case repeats the same open/read/decode sequence and differs only in the target
        ' collection and in the post-processing for families 2 and 3.
        Select Case family
            Case 0
                nfile = FreeFile()
                FileOpen(nfile, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                ' FileGet positions are 1-based byte offsets. NumRK is read at offset 1 and CodOp
                ' at offset 3, which overwrites class state shared with the rest of CCentrale.
                FileGet(nfile, NumRK, 1)
                FileGet(nfile, CodOp, 3)
                ' Record layout as read here: byte 4 goes into Indirizzo_L, which feeds neither
                ' mask. Bytes 5..8 form the present mask, with byte 5 most significant. Bytes
                ' 9..12 form the excluded mask, with byte 9 most significant.
                FileGet(nfile, Indirizzo_L, 4)
                FileGet(nfile, Indirizzo_H, 5)
                FileGet(nfile, Lunghezza, 6)
                FileGet(nfile, Tipo, 7)
                FileGet(nfile, Dato01, 8)
                FileGet(nfile, Dato02, 9)
                FileGet(nfile, Dato03, 10)
                FileGet(nfile, Dato04, 11)
                FileGet(nfile, Dato05, 12)

                ' Example: bytes 5..8 = 00 00 01 05 give 5 + 1*256 = 261, so bits 0, 2 and 8 are
                ' set.
                ModuliPresTast = Dato01 + Tipo * 256 + Lunghezza * 65536 + Indirizzo_H * &H1000000
                ModuliEscTast = Dato05 + Dato04 * 256 + Dato03 * 65536 + Dato02 * &H1000000

                ' With ModuliPresTast = 5 (binary 101), items 1 and 3 become Presente and every
                ' other item becomes not present. HasBeenRead is only ever set to True here, so a
                ' module once read stays marked even if a later read reports it absent.
                For j = 0 To NMAX_TASTIERE - 1
                    LclTastiera = mTastiere.Item(j + 1)
                    LclTastiera.Escluso = IIf((ModuliEscTast And 2 ^ j) = 2 ^ j, True, False)
                    LclTastiera.Presente = IIf((ModuliPresTast And 2 ^ j) = 2 ^ j, True, False)
                    If LclTastiera.Presente Then LclTastiera.HasBeenRead = True
                    ' LclTastiera is a class member rather than a local, so it is reset to avoid
                    ' leaving a reference to the last module behind.
                    LclTastiera = Nothing
                Next
                FileClose({nfile})

            Case 1
                nfile = FreeFile()
                FileOpen(nfile, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                FileGet(nfile, NumRK, 1)
                FileGet(nfile, CodOp, 3)
                FileGet(nfile, Indirizzo_L, 4)
                FileGet(nfile, Indirizzo_H, 5)
                FileGet(nfile, Lunghezza, 6)
                FileGet(nfile, Tipo, 7)
                FileGet(nfile, Dato01, 8)
                FileGet(nfile, Dato02, 9)
                FileGet(nfile, Dato03, 10)
                FileGet(nfile, Dato04, 11)
                FileGet(nfile, Dato05, 12)

                ModuliPresInse = Dato01 + Tipo * 256 + Lunghezza * 65536 + Indirizzo_H * &H1000000
                ModuliEscInse = Dato05 + Dato04 * 256 + Dato03 * 65536 + Dato02 * &H1000000

                For j = 0 To NMAX_INSERITORI - 1
                    LclInseritore = mInseritori.Item(j + 1)
                    LclInseritore.Escluso = IIf((ModuliEscInse And 2 ^ j) = 2 ^ j, True, False)
                    LclInseritore.Presente = IIf((ModuliPresInse And 2 ^ j) = 2 ^ j, True, False)
                    If LclInseritore.Presente Then LclInseritore.HasBeenRead = True
                    LclInseritore = Nothing
                Next
                FileClose({nfile})

            Case 2
                nfile = FreeFile()
                FileOpen(nfile, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                FileGet(nfile, NumRK, 1)
                FileGet(nfile, CodOp, 3)
                FileGet(nfile, Indirizzo_L, 4)
                FileGet(nfile, Indirizzo_H, 5)
                FileGet(nfile, Lunghezza, 6)
                FileGet(nfile, Tipo, 7)
                FileGet(nfile, Dato01, 8)
                FileGet(nfile, Dato02, 9)
                FileGet(nfile, Dato03, 10)
                FileGet(nfile, Dato04, 11)
                FileGet(nfile, Dato05, 12)

                ModuliPresMOD_IO = Dato01 + Tipo * 256 + Lunghezza * 65536 + Indirizzo_H * &H1000000
                ModuliEscMOD_IO = Dato05 + Dato04 * 256 + Dato03 * 65536 + Dato02 * &H1000000

                ' The loop runs one step past the last mask bit. The extra item at position
                ' NMAX_MODULI_INPUT+1 ignores the file and is forced to present and not excluded.
                For j = 0 To NMAX_MODULI_INPUT
                    LclModuloIN = mModuliInput.Item(j + 1)

                    If j <> NMAX_MODULI_INPUT Then
                        LclModuloIN.Escluso = IIf((ModuliEscMOD_IO And 2 ^ j) = 2 ^ j, True, False)
                        LclModuloIN.Presente = IIf((ModuliPresMOD_IO And 2 ^ j) = 2 ^ j, True, False)
                    Else
                        LclModuloIN.Escluso = False
                        LclModuloIN.Presente = True
                    End If
                    If LclModuloIN.Presente Then LclModuloIN.HasBeenRead = True
                    LclModuloIN = Nothing
                Next
                FileClose({nfile})

                ' Runs after the file is closed and relies on the Presente values just set. Every
                ' line in mLinee whose ModuloIngressi equals the Numero of an absent input module
                ' gets Definita = False. The loop stops before the forced item, which is always
                ' present anyway.
                For j = 0 To NMAX_MODULI_INPUT - 1
                    LclModuloIN = mModuliInput.Item(j + 1)
                    If LclModuloIN.Presente = False Then
                        ' LclLinea is an existing member used as the loop variable. Setting it to
                        ' Nothing inside the body does not affect the enumeration of mLinee.
                        For Each LclLinea In mLinee
                            If LclLinea.ModuloIngressi = LclModuloIN.Numero Then LclLinea.Definita = False
                            LclLinea = Nothing
                        Next
                    End If
                    LclModuloIN = Nothing
                Next
            Case 3
                nfile = FreeFile()
                FileOpen(nfile, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                FileGet(nfile, NumRK, 1)
                FileGet(nfile, CodOp, 3)
                FileGet(nfile, Indirizzo_L, 4)
                FileGet(nfile, Indirizzo_H, 5)
                FileGet(nfile, Lunghezza, 6)
                FileGet(nfile, Tipo, 7)
                FileGet(nfile, Dato01, 8)
                FileGet(nfile, Dato02, 9)
                FileGet(nfile, Dato03, 10)
                FileGet(nfile, Dato04, 11)
                FileGet(nfile, Dato05, 12)

                ModuliPresMOD_IO = Dato01 + Tipo * 256 + Lunghezza * 65536 + Indirizzo_H * &H1000000
                ModuliEscMOD_IO = Dato05 + Dato04 * 256 + Dato03 * 65536 + Dato02 * &H1000000

                ' Same scheme as the input modules: bits 0..NMAX_MODULI_OUTPUT-1 come from the
                ' file, and the item after them is forced present and not excluded.
                For j = 0 To NMAX_MODULI_OUTPUT
                    LclModuloOUT = mModuliOutput.Item(j + 1)

                    If j <> NMAX_MODULI_OUTPUT Then
                        LclModuloOUT.Escluso = IIf((ModuliEscMOD_IO And 2 ^ j) = 2 ^ j, True, False)
                        LclModuloOUT.Presente = IIf((ModuliPresMOD_IO And 2 ^ j) = 2 ^ j, True, False)
                    Else
                        LclModuloOUT.Escluso = False
                        LclModuloOUT.Presente = True
                    End If
                    If LclModuloOUT.Presente Then LclModuloOUT.HasBeenRead = True
                    LclModuloOUT = Nothing
                Next
                FileClose({nfile})

                ' Outputs in mUscite whose ModuloUscite matches an absent output module lose their
                ' Definita flag, in the same way as lines for absent input modules.
                For j = 0 To NMAX_MODULI_OUTPUT - 1
                    LclModuloOUT = mModuliOutput.Item(j + 1)
                    If LclModuloOUT.Presente = False Then
                        For Each LclUscita In mUscite
                            If LclUscita.ModuloUscite = LclModuloOUT.Numero Then LclUscita.Definita = False
                            LclUscita = Nothing
                        Next
                    End If
                    LclModuloOUT = Nothing
                Next
            Case 9
                nfile = FreeFile()
                FileOpen(nfile, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                FileGet(nfile, NumRK, 1)
                FileGet(nfile, CodOp, 3)
                FileGet(nfile, Indirizzo_L, 4)
                FileGet(nfile, Indirizzo_H, 5)
                FileGet(nfile, Lunghezza, 6)
                FileGet(nfile, Tipo, 7)
                FileGet(nfile, Dato01, 8)
                FileGet(nfile, Dato02, 9)
                FileGet(nfile, Dato03, 10)
                FileGet(nfile, Dato04, 11)
                FileGet(nfile, Dato05, 12)

                ModuliPresAudio = Dato01 + Tipo * 256 + Lunghezza * 65536 + Indirizzo_H * &H1000000
                ModuliEscAudio = Dato05 + Dato04 * 256 + Dato03 * 65536 + Dato02 * &H1000000

                ' The audio modules use plain bit-to-item mapping with no forced item and no
                ' follow-up on dependent objects.
                For j = 0 To NMAX_AUDIO - 1
                    LclModuloAudio = mModuliAudio.Item(j + 1)
                    LclModuloAudio.Escluso = IIf((ModuliEscAudio And 2 ^ j) = 2 ^ j, True, False)
                    LclModuloAudio.Presente = IIf((ModuliPresAudio And 2 ^ j) = 2 ^ j, True, False)
                    If LclModuloAudio.Presente Then LclModuloAudio.HasBeenRead = True
                    LclModuloAudio = Nothing
                Next
                FileClose({nfile})

            Case 10
                nfile = FreeFile()
                FileOpen(nfile, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)

                FileGet(nfile, NumRK, 1)
                FileGet(nfile, CodOp, 3)
                FileGet(nfile, Indirizzo_L, 4)
                FileGet(nfile, Indirizzo_H, 5)
                FileGet(nfile, Lunghezza, 6)
                FileGet(nfile, Tipo, 7)
                FileGet(nfile, Dato01, 8)
                FileGet(nfile, Dato02, 9)
                FileGet(nfile, Dato03, 10)
                FileGet(nfile, Dato04, 11)
                FileGet(nfile, Dato05, 12)

                ModuliPresMPE = Dato01 + Tipo * 256 + Lunghezza * 65536 + Indirizzo_H * &H1000000
                ModuliEscMPE = Dato05 + Dato04 * 256 + Dato03 * 65536 + Dato02 * &H1000000

                ' GetMPE is called with the zero-based index. A Nothing result skips that bit, so
                ' missing modules are left untouched rather than raising an error.
                For j = 0 To NMAX_MPE - 1
                    LclModuloEsterno = GetMPE(j)
                    If LclModuloEsterno IsNot Nothing Then
                        LclModuloEsterno.Escluso = IIf((ModuliEscMPE And 2 ^ j) = 2 ^ j, True, False)
                        LclModuloEsterno.Presente = IIf((ModuliPresMPE And 2 ^ j) = 2 ^ j, True, False)
                        If LclModuloEsterno.Presente Then LclModuloEsterno.HasBeenRead = True
                    End If
                    LclModuloEsterno = Nothing
                Next
                FileClose({nfile})
        End Select

        ' No path returns False, so callers only learn of a failure through an exception.
        Return True
    End Function


    ''' <summary>
    ''' Loads every family from NEW_DRV_PATH's ModPres.dat in a single open. Unlike
    ''' LeggiInfoModuliNP it sets neither HasBeenRead nor the Definita flags of lines and outputs.
    ''' </summary>
    Public Sub LeggiInfoModuliALL()
        Dim nfile As Short
        Dim j As Short
        Dim Index As Short
        Dim k As Short
        Dim app As Short
        ' The array spans indices 0..8. Only 1..8 are filled, so each record's bytes map to
        ' dat(1)..dat(8).
        Dim dat(8) As Byte
        Dim nf As String
        Dim ModuliPresTast As Integer
        Dim ModuliEscTast As Integer

        nfile = FreeFile()
        nf = NEW_DRV_PATH & "ModPres.dat"
        FileOpen(nfile, nf, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        ' FileOpen sits before Try, so the Finally only runs once the file is actually open and
        ' then always closes it.
        Try

        FileGet(nfile, NumRK, 1)
        FileGet(nfile, CodOp, 3)

        ' Records start at byte 4, right after the NumRK/CodOp header.
        app = 4

        For Index = 0 To 9
            For j = 0 To 7
                ' Record Index occupies bytes 4+8*Index through 11+8*Index. Example: Index 2 reads
                ' bytes 20..27 into dat(1)..dat(8).
                FileGet(nfile, dat(j + 1), app + (Index * 8 + j))
            Next

            ' Both masks here are little-endian: dat(1) is the lowest byte. Example: dat(1..4) =
            ' 03 01 00 00 gives 3 + 256 = 259, so bits 0, 1 and 8 are set. The byte order is the
            ' reverse of the one used in LeggiInfoModuliNP.
            ModuliPresTast = dat(1) + dat(2) * 256 + dat(3) * 65536 + dat(4) * &H1000000
            ModuliEscTast = dat(5) + dat(6) * 256 + dat(7) * 65536 + dat(8) * &H1000000

            ' Record 0 feeds mTastiere, 1 mInseritori, 2 the input modules, 3 the output modules,
            ' and 9 the audio modules. The variable names say Tast, but the masks are reused for
            ' every record.
            Select Case Index
                Case 0
                    For k = 0 To NMAX_TASTIERE - 1
                        LclTastiera = mTastiere.Item(k + 1)
                        LclTastiera.Escluso = IIf((ModuliEscTast And 2 ^ k) = 2 ^ k, True, False)
                        LclTastiera.Presente = IIf((ModuliPresTast And 2 ^ k) = 2 ^ k, True, False)
                        LclTastiera = Nothing
                    Next
                Case 1
                    For k = 0 To NMAX_INSERITORI - 1
                        LclInseritore = mInseritori.Item(k + 1)
                        LclInseritore.Escluso = IIf((ModuliEscTast And 2 ^ k) = 2 ^ k, True, False)
                        LclInseritore.Presente = IIf((ModuliPresTast And 2 ^ k) = 2 ^ k, True, False)
                        LclInseritore = Nothing
                    Next
                Case 2
                    ' As in LeggiInfoModuliNP, the item after the last input bit is forced present
                    ' and not excluded whatever record 2 contains.
                    For k = 0 To NMAX_MODULI_INPUT
                        LclModuloIN = mModuliInput.Item(k + 1)
                        If k <> NMAX_MODULI_INPUT Then
                            LclModuloIN.Escluso = IIf((ModuliEscTast And 2 ^ k) = 2 ^ k, True, False)
                            LclModuloIN.Presente = IIf((ModuliPresTast And 2 ^ k) = 2 ^ k, True, False)
                        Else
                            LclModuloIN.Escluso = False
                            LclModuloIN.Presente = True
                        End If
                        LclModuloIN = Nothing
                    Next
                Case 3
                    For k = 0 To NMAX_MODULI_OUTPUT
                        LclModuloOUT = mModuliOutput.Item(k + 1)
                        ' The extra output item at position NMAX_MODULI_OUTPUT+1 is likewise
                        ' forced present and not excluded.
                        If k <> NMAX_MODULI_OUTPUT Then
                            LclModuloOUT.Escluso = IIf((ModuliEscTast And 2 ^ k) = 2 ^ k, True, False)
                            LclModuloOUT.Presente = IIf((ModuliPresTast And 2 ^ k) = 2 ^ k, True, False)
                        Else
                            LclModuloOUT.Escluso = False
                            LclModuloOUT.Presente = True
                        End If
                        LclModuloOUT = Nothing
                    Next
                ' VB Case clauses do not fall through. Records 4 to 8 are therefore read from the
                ' file but change nothing, and only Case 9 runs the audio loop.
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                    ' Bit k drives item k+1, because Collection is indexed from 1.
                    For k = 0 To NMAX_AUDIO - 1
                        LclModuloAudio = mModuliAudio.Item(k + 1)
                        LclModuloAudio.Escluso = IIf((ModuliEscTast And 2 ^ k) = 2 ^ k, True, False)
                        LclModuloAudio.Presente = IIf((ModuliPresTast And 2 ^ k) = 2 ^ k, True, False)
                        LclModuloAudio = Nothing
                    Next
            End Select
        Next

        Finally
            ' Closing here also covers exceptions from FileGet or from a collection lookup with a
            ' missing key.
            FileClose({nfile})
        End Try
    End Sub

End Class
