''' <summary>
''' Presents either a CLinea or a CUscita through one interface, so the same calling code can handle
''' input lines and outputs. The constructor keeps whichever of the two its argument is. Every
''' member then checks lin first and usc second, forwarding to the held object or returning a
''' constant chosen by kind. When the argument is neither type, both fields stay Nothing: getters
''' return 0, False or an empty string, and setters and tree methods do nothing.
''' </summary>
Friend Class CLinUsc
    Private lin As CLinea
    Private usc As CUscita

    ''' <summary>
    ''' Only the runtime type decides; an object of any other type, or Nothing, leaves the wrapper
    ''' empty.
    ''' </summary>
    Public Sub New(ByRef item As Object)
        usc = Nothing : lin = Nothing
        If TypeOf item Is CLinea Then
            lin = item
        ElseIf TypeOf item Is CUscita Then
            usc = item
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the wrapped object's number, reading 0 when the wrapper is empty.
    ''' </summary>
    Public Property Numero() As Integer
        Get
            If Not IsNothing(lin) Then
                Numero = lin.Numero
            ElseIf Not IsNothing(usc) Then
                Numero = usc.Numero
            Else
                Numero = 0
            End If
        End Get
        Set(ByVal value As Integer)
            If Not IsNothing(lin) Then
                lin.Numero = value
            ElseIf Not IsNothing(usc) Then
                usc.Numero = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Forwarded like Numero; reads False when the wrapper is empty, as Definita does.
    ''' </summary>
    Public Property Assegnata() As Boolean
        Get
            If Not IsNothing(lin) Then
                Assegnata = lin.Assegnata
            ElseIf Not IsNothing(usc) Then
                Assegnata = usc.Assegnata
            Else
                Assegnata = False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not IsNothing(lin) Then
                lin.Assegnata = value
            ElseIf Not IsNothing(usc) Then
                usc.Assegnata = value
            End If
        End Set
    End Property
    Public Property Definita() As Boolean
        Get
            If Not IsNothing(lin) Then
                Definita = lin.Definita
            ElseIf Not IsNothing(usc) Then
                Definita = usc.Definita
            Else
                Definita = False
            End If
        End Get
        Set(ByVal value As Boolean)
            If Not IsNothing(lin) Then
                lin.Definita = value
            ElseIf Not IsNothing(usc) Then
                usc.Definita = value
            End If
        End Set
    End Property
    Public Property Nome() As String
        Get
            If Not IsNothing(lin) Then
                Nome = lin.Nome
            ElseIf Not IsNothing(usc) Then
                Nome = usc.Nome
            Else
                Nome = ""
            End If
        End Get
        Set(ByVal value As String)
            If Not IsNothing(lin) Then
                lin.Nome = value
            ElseIf Not IsNothing(usc) Then
                usc.Nome = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Passes the held object's own IDChar through, unlike IDtype, which is fixed by kind.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            If Not IsNothing(lin) Then
                IDChar = lin.IDChar
            ElseIf Not IsNothing(usc) Then
                IDChar = usc.IDChar
            Else
                IDChar = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Kind letter: "L" for a line, "U" for an output.
    ''' </summary>
    Public ReadOnly Property IDtype() As String
        Get
            If Not IsNothing(lin) Then
                IDtype = "L"
            ElseIf Not IsNothing(usc) Then
                IDtype = "U"
            Else
                IDtype = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Upper bound taken from the line or output maximum constant by kind; NModMAX does the same
    ''' for module counts.
    ''' </summary>
    Public ReadOnly Property NMAX() As Integer
        Get
            If Not IsNothing(lin) Then
                NMAX = NMAX_LINEE
            ElseIf Not IsNothing(usc) Then
                NMAX = NMAX_USCITE
            Else
                NMAX = 0
            End If
        End Get
    End Property
    Public ReadOnly Property NModMAX() As Integer
        Get
            If Not IsNothing(lin) Then
                NModMAX = NMAX_MODULI_INPUT
            ElseIf Not IsNothing(usc) Then
                NModMAX = NMAX_MODULI_OUTPUT
            Else
                NModMAX = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Column caption from localized string 1053 for lines or 1160 for outputs.
    ''' </summary>
    Public ReadOnly Property ColTitle() As String
        Get
            If Not IsNothing(lin) Then
                ColTitle = GetLocaleString(IDLingua, "str" & CStr(1053))
            ElseIf Not IsNothing(usc) Then
                ColTitle = GetLocaleString(IDLingua, "str" & CStr(1160))
            Else
                ColTitle = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Takes the module's line count or output count depending on the held kind; the module itself
    ''' is not inspected to choose.
    ''' </summary>
    Public Function NumMorsetti(ByRef modulo As CModuloInOut) As Integer
        If Not IsNothing(lin) Then
            NumMorsetti = modulo.NLinee
        ElseIf Not IsNothing(usc) Then
            NumMorsetti = modulo.NUscite
        Else
            NumMorsetti = 0
        End If
    End Function
    ''' <summary>
    ''' Terminal prefix "I-" for lines and "U-" for outputs; IDModulo gives "I" or "O".
    ''' </summary>
    Public ReadOnly Property IDMoresetto() As String
        Get
            If Not IsNothing(lin) Then
                IDMoresetto = "I-"
            ElseIf Not IsNothing(usc) Then
                IDMoresetto = "U-"
            Else
                IDMoresetto = ""
            End If
        End Get
    End Property
    Public ReadOnly Property IDModulo() As String
        Get
            If Not IsNothing(lin) Then
                IDModulo = "I"
            ElseIf Not IsNothing(usc) Then
                IDModulo = "O"
            Else
                IDModulo = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Format pattern for hardware numbers: four digits for lines, three for outputs, so 7 formats
    ''' as "0007" or "007".
    ''' </summary>
    Public ReadOnly Property HWFormatString() As String
        Get
            If Not IsNothing(lin) Then
                HWFormatString = "0000"
            ElseIf Not IsNothing(usc) Then
                HWFormatString = "000"
            Else
                HWFormatString = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Maps to the line's Ingresso or the output's Morsetto.
    ''' </summary>
    Public Property Indice() As Integer
        Get
            If Not IsNothing(lin) Then
                Indice = lin.Ingresso
            ElseIf Not IsNothing(usc) Then
                Indice = usc.Morsetto
            Else
                Indice = 0
            End If
        End Get
        Set(ByVal value As Integer)
            If Not IsNothing(lin) Then
                lin.Ingresso = value
            ElseIf Not IsNothing(usc) Then
                usc.Morsetto = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Maps to the line's ModuloIngressi or the output's ModuloUscite.
    ''' </summary>
    Public Property Modulo() As Integer
        Get
            If Not IsNothing(lin) Then
                Modulo = lin.ModuloIngressi
            ElseIf Not IsNothing(usc) Then
                Modulo = usc.ModuloUscite
            Else
                Modulo = 0
            End If
        End Get
        Set(ByVal value As Integer)
            If Not IsNothing(lin) Then
                lin.ModuloIngressi = value
            ElseIf Not IsNothing(usc) Then
                usc.ModuloUscite = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Tree operations are forwarded unchanged to the held object.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Not IsNothing(lin) Then
            lin.EliminaNodo(tvwCorr, Radice)
        ElseIf Not IsNothing(usc) Then
            usc.EliminaNodo(tvwCorr, Radice)
        End If
    End Sub
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Not IsNothing(lin) Then
            lin.AggiungiNodo(tvwCorr, Radice)
        ElseIf Not IsNothing(usc) Then
            usc.AggiungiNodo(tvwCorr, Radice)
        End If
    End Sub
    ''' <summary>
    ''' Maps to the line's TipoRFL or the output's Tipo; an empty wrapper reads 0 because l_tipo
    ''' keeps its default.
    ''' </summary>
    Public Property Tipo() As Short
        Get
            Dim l_tipo As Short
            If Not IsNothing(lin) Then
                l_tipo = lin.TipoRFL
            ElseIf Not IsNothing(usc) Then
                l_tipo = usc.Tipo
            End If
            Tipo = l_tipo
        End Get
        Set(ByVal value As Short)
            If Not IsNothing(lin) Then
                lin.TipoRFL = value
            ElseIf Not IsNothing(usc) Then
                usc.Tipo = value
            End If
        End Set
    End Property
End Class
