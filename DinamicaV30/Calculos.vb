' Computes the modal dynamic response of a story-stiffness building model kept in the shared
' ModuloGeneral state. ObtenerPropiedades must run first: it assembles the tridiagonal stiffness
' matrix, gets squared frequencies and mode shapes, and derives participation factors, modal
' initial conditions, frequencies and periods. ObtenerRespuesta then builds one Respuesta per mode
' from those values, superposes the modal histories into floor histories, derives story shears and
' stores peak absolute values. The same floor-order string ("Arriba" or "Abajo") must reach both
' calls so the stiffness matrix and the shear formulas describe the same numbering.
Imports MaxValorSeñal
Module Calculos
    ''' <summary>
    ''' Obtiene los V.P. y F.P. de la respuesta, ensamblando la matris K
    ''' </summary>
    ''' <param name="Ordenar">Si el modelo tendrá los pisos de abajo hacia arriba: "Abajo", de arriba hacia abajo: "Arriba" </param>
    ''' <param name="Vlibre">Si el modelo está en Vibración Libre o Forzada</param>
    Public Sub ObtenerPropiedades(ByVal Ordenar As String, ByVal Vlibre As String)
        ' Work matrices are sized NGL+1 per dimension, but the loops below use indices 1 to NGL,
        ' so row and column 0 are padding.
        Dim MasaGen(ModuloGeneral.NGL, ModuloGeneral.NGL) As Double
        Dim kVmF(ModuloGeneral.NGL, ModuloGeneral.NGL) As Double
        Dim auxMvj(ModuloGeneral.NGL, 1) As Double
        Dim fit(ModuloGeneral.NGL, ModuloGeneral.NGL) As Double
        ReDim ModuloGeneral.qXo(ModuloGeneral.NGL, 1), ModuloGeneral.qVo(ModuloGeneral.NGL, 1), ModuloGeneral.FP(ModuloGeneral.NGL, 1)
        Dim MasaTemp(ModuloGeneral.NGL, ModuloGeneral.NGL) As Double
        Dim fitinv(ModuloGeneral.NGL, ModuloGeneral.NGL) As Double
        ReDim ModuloGeneral.Tvgl(ModuloGeneral.NGL), ModuloGeneral.OmegasVGL(ModuloGeneral.NGL)

        ' K must be assembled before the eigen solve, which reads KVGL together with MasaVGL.
        EnsambladoK(Ordenar)

        ModuloGeneral.Omegas2VGL = EigenValores.EigenVal(ModuloGeneral.KVGL, ModuloGeneral.MasaVGL)
        ModuloGeneral.Fi = EigenValores.TorbevanEigenValores(ModuloGeneral.NGL, ModuloGeneral.KVGL, ModuloGeneral.MasaVGL, ModuloGeneral.Omegas2VGL, Ordenar)

        ' Fi^T·M·Fi gives the generalized mass, whose diagonal is inverted below.
        fit = Matrices.Transpuesta(ModuloGeneral.Fi)
        MasaTemp = Matrices.MultMatriz(ModuloGeneral.MasaVGL, ModuloGeneral.Fi)
        MasaGen = Matrices.MultMatriz(fit, MasaTemp)

        MasaTemp = Matrices.MultMatriz(ModuloGeneral.KVGL, ModuloGeneral.Fi)
        kVmF = Matrices.MultMatriz(fit, MasaTemp)

        ' Fi^T·M·Vj is the modal load term; multiplied by the inverse generalized masses it yields
        ' the participation factors.
        MasaTemp = Matrices.MultMatriz(ModuloGeneral.MasaVGL, ModuloGeneral.Vj)
        auxMvj = Matrices.MultMatriz(fit, MasaTemp)

        ' Inverting Fi maps floor initial displacements and velocities into modal coordinates,
        ' which Respuesta consumes mode by mode.
        fitinv = Matrices.Inversa(ModuloGeneral.Fi, ModuloGeneral.NGL)
        ModuloGeneral.qXo = Matrices.MultMatriz(fitinv, ModuloGeneral.XoVGL)
        ModuloGeneral.qVo = Matrices.MultMatriz(fitinv, ModuloGeneral.VoVGL)
        ReDim MasaTemp(ModuloGeneral.NGL, ModuloGeneral.NGL)

        Dim I As Integer
        ' Only the diagonal of the generalized mass is inverted, so any coupling terms off the
        ' diagonal are ignored; a zero diagonal entry would give infinity.
        For I = 1 To ModuloGeneral.NGL
            MasaTemp(I, I) = 1.0 / MasaGen(I, I)
        Next I
        ' In free vibration every mode gets factor 1, so the floor response depends only on the
        ' modal initial conditions.
        If Vlibre = "Vibración Libre" Then
            For I = 0 To ModuloGeneral.NGL
                ModuloGeneral.FP(I, 1) = 1
            Next
        Else
            ModuloGeneral.FP = Matrices.MultMatriz(MasaTemp, auxMvj)
        End If
        For I = 1 To ModuloGeneral.NGL
            ' Example: a squared frequency of 400 gives ω = 20 rad/s and a period of 2π/20 ≈ 0.314
            ' s.
            ModuloGeneral.OmegasVGL(I) = Math.Sqrt(ModuloGeneral.Omegas2VGL(I))
            ModuloGeneral.Tvgl(I) = 2.0 * ModuloGeneral.pi / ModuloGeneral.OmegasVGL(I)
        Next
    End Sub
    ''' <summary>
    ''' Obtiene la respuesta desplazamiento por piso de cada piso, de cada tiempo, y cada modo 
    ''' </summary>
    ''' <param name="DeltaT">Intervalo de tiempo de la tabla de datos</param>
    ''' <param name="MaxPuntos">Intervalo de datos a evaluar</param>
    ''' <param name="Ordena">Si el modelo tendrá los pisos de abajo hacia arriba: "Abajo", de arriba hacia abajo: "Arriba"</param>
    ''' <param name="Vlibre">Si el modelo está en Vibración Libre o Forzada</param>
    Public Sub ObtenerRespuesta(ByVal DatosGraficaSeñal() As Double, ByVal DeltaT As Single, ByVal MaxPuntos As Integer, ByVal Ordena As String, ByVal Vlibre As String)
        ' ConstantesVGL holds eight constants per mode in columns 1–8; the auxD, auxV, auxAr and
        ' auxAa arrays are read below as mode-by-time histories.
        ReDim ModuloGeneral.auxD(ModuloGeneral.NGL), ModuloGeneral.auxV(ModuloGeneral.NGL), ModuloGeneral.auxAr(ModuloGeneral.NGL), ModuloGeneral.auxAa(ModuloGeneral.NGL), ModuloGeneral.ConstantesVGL(ModuloGeneral.NGL, 8)
        Dim I As Integer
        Dim resp As Respuesta
        For I = 1 To ModuloGeneral.NGL
            ' Each mode is solved independently with its own frequency, damping value XhiVGL,
            ' modal initial conditions and the shared signal sampled at DeltaT.
            resp = New Respuesta(I, ModuloGeneral.OmegasVGL(I), ModuloGeneral.XhiVGL(I), ModuloGeneral.qXo(I, 1), ModuloGeneral.qVo(I, 1), DatosGraficaSeñal, ModuloGeneral.NP, DeltaT)
            ModuloGeneral.ConstantesVGL(I, 1) = resp.ConstantesVGL.a1
            ModuloGeneral.ConstantesVGL(I, 2) = resp.ConstantesVGL.a2
            ModuloGeneral.ConstantesVGL(I, 3) = resp.ConstantesVGL.a3
            ModuloGeneral.ConstantesVGL(I, 4) = resp.ConstantesVGL.a4
            ModuloGeneral.ConstantesVGL(I, 5) = resp.ConstantesVGL.b1
            ModuloGeneral.ConstantesVGL(I, 6) = resp.ConstantesVGL.b2
            ModuloGeneral.ConstantesVGL(I, 7) = resp.ConstantesVGL.b3
            ModuloGeneral.ConstantesVGL(I, 8) = resp.ConstantesVGL.b4
        Next I

        ReDim ModuloGeneral.Dvgl(ModuloGeneral.NGL), ModuloGeneral.Vvgl(ModuloGeneral.NGL), ModuloGeneral.Arvgl(ModuloGeneral.NGL), ModuloGeneral.Aavgl(ModuloGeneral.NGL)
        Dim J As Integer
        For I = 0 To ModuloGeneral.NGL
            Dim aux(ModuloGeneral.NP) As Double
            ModuloGeneral.Dvgl(I) = aux
            ' The ReDim creates a new array before each assignment; without it, the four histories
            ' of a floor would share one array and their sums would mix.
            ReDim aux(ModuloGeneral.NP)
            ModuloGeneral.Vvgl(I) = aux
            ReDim aux(ModuloGeneral.NP)
            ModuloGeneral.Arvgl(I) = aux
            ReDim aux(ModuloGeneral.NP)
            ModuloGeneral.Aavgl(I) = aux
        Next
        ' Factors are reset to 1 here as well, so free vibration holds even if FP was changed
        ' after ObtenerPropiedades.
        If Vlibre = "Vibración Libre" Then
            For I = 0 To ModuloGeneral.NGL
                ModuloGeneral.FP(I, 1) = 1
            Next
        End If
        ' Modal superposition over the first NMS modes. Example: auxD(1)(J)=0.01, Fi(I,1)=1 and
        ' FP(1)=1.2 add 0.012 to the floor displacement.
        For I = 0 To ModuloGeneral.NGL
            For J = 1 To ModuloGeneral.NP
                Dim K As Integer
                For K = 1 To ModuloGeneral.NMS
                    ModuloGeneral.Dvgl(I)(J) = ModuloGeneral.Dvgl(I)(J) + ModuloGeneral.auxD(K)(J) * ModuloGeneral.Fi(I, K) * ModuloGeneral.FP(K, 1)
                    ModuloGeneral.Vvgl(I)(J) = ModuloGeneral.Vvgl(I)(J) + ModuloGeneral.auxV(K)(J) * ModuloGeneral.Fi(I, K) * ModuloGeneral.FP(K, 1)
                    ModuloGeneral.Arvgl(I)(J) = ModuloGeneral.Arvgl(I)(J) + ModuloGeneral.auxAr(K)(J) * ModuloGeneral.Fi(I, K) * ModuloGeneral.FP(K, 1)
                    ModuloGeneral.Aavgl(I)(J) = ModuloGeneral.Aavgl(I)(J) + ModuloGeneral.auxAa(K)(J) * ModuloGeneral.Fi(I, K) * ModuloGeneral.FP(K, 1)
                Next K
            Next J
        Next I
        ' Rows 1–5 of RespMaxVGL are cleared before RespuestaVGL is filled by MatrisDatosRespuesta
        ' and then scanned for peaks.
        For I = 1 To 5
            Dim aux(ModuloGeneral.NGL) As Double
            ModuloGeneral.RespMaxVGL(I) = aux
        Next
        CalculaVbasal(MaxPuntos, Ordena)
        ModuloGeneral.MatrisDatosRespuesta()
        For I = 1 To 5
            For J = 1 To ModuloGeneral.NGL
                ' Each of the five response quantities of each floor is reduced to its largest
                ' absolute value.
                Dim ValorMaximoabs As New ValorMaxSeñal(Of Double, Calculadora)(ModuloGeneral.RespuestaVGL(I)(J))
                ModuloGeneral.RespMaxVGL(I)(J) = ValorMaximoabs.ValorMaximoAbsoluto()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Obtiene la Fuerza Cortante de cada piso a partir de los desplazamientos relativos y la rigidez
    ''' </summary>
    Private Sub CalculaVbasal(ByVal maxpuntos As Integer, ByVal Ordenar As String)
        ReDim ModuloGeneral.FuerzasV(ModuloGeneral.NGL)
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        If Ordenar = "Arriba" Then
            For I = 1 To ModuloGeneral.NGL - 1
                Dim aux(maxpuntos) As Double
                ModuloGeneral.FuerzasV(I) = aux
                For J = 1 To maxpuntos
                    ModuloGeneral.FuerzasV(I)(J) = (ModuloGeneral.Dvgl(I)(J) - ModuloGeneral.Dvgl(I + 1)(J)) * ModuloGeneral.Rigidez(I)
                Next
            Next
            ' The lowest floor (NGL) rests on the ground, so its shear uses its absolute
            ' displacement.
            Dim aux1(maxpuntos) As Double
            ModuloGeneral.FuerzasV(ModuloGeneral.NGL) = aux1
            For K = 1 To maxpuntos
                ModuloGeneral.FuerzasV(ModuloGeneral.NGL)(K) = ModuloGeneral.Dvgl(ModuloGeneral.NGL)(K) * ModuloGeneral.Rigidez(ModuloGeneral.NGL)
            Next
        ElseIf Ordenar = "Abajo" Then
            ' With "Abajo", floor 1 is at the bottom, and each floor's story lies between it and
            ' the floor below.
            For I = ModuloGeneral.NGL To 2 Step -1
                Dim aux(maxpuntos) As Double
                ModuloGeneral.FuerzasV(I) = aux
                For J = 1 To maxpuntos
                    ModuloGeneral.FuerzasV(I)(J) = (ModuloGeneral.Dvgl(I)(J) - ModuloGeneral.Dvgl(I - 1)(J)) * ModuloGeneral.Rigidez(I)
                Next
            Next
            Dim aux1(maxpuntos) As Double
            ModuloGeneral.FuerzasV(1) = aux1
            For K = 1 To maxpuntos
                ModuloGeneral.FuerzasV(1)(K) = ModuloGeneral.Dvgl(1)(K) * ModuloGeneral.Rigidez(1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same story-shear rule as CalculaVbasal, but for mode k alone at time sample j. The result is
    ''' auxD·FP·(Fi(i,k) − Fi(neighbor,k))·Rigidez(i), and it is 0 when Ordenar matches neither
    ''' option.
    ''' </summary>
    Public Function CalculaVbasalModal(i As Integer, k As Integer, j As Integer, Ordenar As String) As Double
        If Ordenar = "Arriba" Then
            If i = ModuloGeneral.NGL Then
                CalculaVbasalModal = ModuloGeneral.auxD(k)(j) * ModuloGeneral.Fi(i, k) * ModuloGeneral.FP(k, 1) * ModuloGeneral.Rigidez(i)
            Else
                CalculaVbasalModal = (ModuloGeneral.auxD(k)(j) * ModuloGeneral.Fi(i, k) * ModuloGeneral.FP(k, 1) - ModuloGeneral.auxD(k)(j) * ModuloGeneral.Fi(i + 1, k) * ModuloGeneral.FP(k, 1)) * ModuloGeneral.Rigidez(i)
            End If
        ElseIf Ordenar = "Abajo" Then
            If i = 1 Then
                CalculaVbasalModal = ModuloGeneral.auxD(k)(j) * ModuloGeneral.Fi(i, k) * ModuloGeneral.FP(k, 1) * ModuloGeneral.Rigidez(i)
            Else
                CalculaVbasalModal = (ModuloGeneral.auxD(k)(j) * ModuloGeneral.Fi(i, k) * ModuloGeneral.FP(k, 1) - ModuloGeneral.auxD(k)(j) * ModuloGeneral.Fi(i - 1, k) * ModuloGeneral.FP(k, 1)) * ModuloGeneral.Rigidez(i)
            End If
        End If
    End Function

    ''' <summary>
    ''' Ensambla la matris de rigidez K según la numeración de los pisos
    ''' </summary>
    ''' <param name="Numeracion">Si el modelo tendrá los pisos de abajo hacia arriba: "Abajo", de arriba hacia abajo: "Arriba"</param>
    Private Sub EnsambladoK(ByVal Numeracion As String)
        ' Builds a tridiagonal matrix in which each Rigidez value adds to the two floors it links.
        ' With any other string, KVGL stays all zeros.
        ReDim ModuloGeneral.KVGL(ModuloGeneral.NGL, ModuloGeneral.NGL)
        Dim I As Integer
        Dim J As Integer
        If Numeracion = "Arriba" Then
            ' Example for NGL=3 with "Arriba": rows [k1,−k1,0], [−k1,k1+k2,−k2], [0,−k2,k2+k3];
            ' the bottom floor carries the ground spring k3.
            ModuloGeneral.KVGL(1, 1) = ModuloGeneral.Rigidez(1)
            For I = 2 To ModuloGeneral.NGL
                ModuloGeneral.KVGL(I, I) = ModuloGeneral.Rigidez(I) + ModuloGeneral.Rigidez(I - 1)
                ModuloGeneral.KVGL(I - 1, I) = -1.0 * ModuloGeneral.Rigidez(I - 1)
                ModuloGeneral.KVGL(I, I - 1) = -1.0 * ModuloGeneral.Rigidez(I - 1)
            Next
        ElseIf Numeracion = "Abajo" Then
            ' Example for NGL=3 with "Abajo": rows [k1+k2,−k2,0], [−k2,k2+k3,−k3], [0,−k3,k3]; the
            ' top floor only has its own story spring.
            For J = 1 To ModuloGeneral.NGL - 1
                ModuloGeneral.KVGL(J, J) = ModuloGeneral.Rigidez(J) + ModuloGeneral.Rigidez(J + 1)
                ModuloGeneral.KVGL(J + 1, J) = -1.0 * ModuloGeneral.Rigidez(J + 1)
                ModuloGeneral.KVGL(J, J + 1) = -1.0 * ModuloGeneral.Rigidez(J + 1)
            Next
            ModuloGeneral.KVGL(ModuloGeneral.NGL, ModuloGeneral.NGL) = ModuloGeneral.Rigidez(ModuloGeneral.NGL)
        End If
    End Sub
End Module
