Public Class Respuesta

    ' variables de la clase
    Private frecuencia As Double
    Private amort As Double
    Private Omega As Double            ' frecuencia circular
    Private OmegaD As Double           ' frecuencia amortiguada
    Private deltaT As Double           ' intervalo de tiempo
    Private E As Double                ' factores de respuesta
    Private S As Double
    Private C As Double
    Private X() As Double              ' arreglo de desplazamientos
    Private V() As Double              ' arreglo de velocidades
    Private Ar() As Double             ' arreglo de aceleraciones relativas
    Private Aa() As Double             ' arreglo aceleraciones absolutas
    Private Xo As Double               ' desplazamiento inicial arbitrario
    Private Vo As Double               ' velocidad inicial arbitraria
    Private E1 As Double
    Private i As Integer
    Private j As Integer

    ' estructura para las ocho constantes de respuesta caso general
    Public Structure Constantes
        Dim a1 As Double
        Dim a2 As Double
        Dim a3 As Double
        Dim a4 As Double
        Dim b1 As Double
        Dim b2 As Double
        Dim b3 As Double
        Dim b4 As Double
    End Structure
    Private ctes As Constantes

    ''' <summary>
    ''' Frec is used directly as the circular frequency. The four response arrays are stored at
    ''' index grado of auxD, auxV, auxAr and auxAa.
    ''' </summary>
    Public Sub New(ByVal grado As Integer, ByVal Frec As Double, ByVal Xi As Double, _
    ByVal x0 As Double, ByVal v0 As Double, ByVal DatosSeñal1() As Double, ByVal MaxP As Integer, _
    ByVal dt As Double)
        ' constructor de la clase respuesta de oscilador simple
        ' variables que entran por parametros 
        Omega = Frec
        amort = Xi
        Xo = x0
        Vo = v0
        deltaT = dt
        'calculo de las variables 
        OmegaD = Omega * Math.Sqrt(1 - amort ^ 2)
        ' enviar llamar a la funciones para construir la respuesta
        Me.variablesESC()
        ' Order matters: the constants use E, S and C from variablesESC, and the stepping uses the
        ' constants.
        Me.ochoconstantesA()
        Me.metodoJaramilloA(DatosSeñal1, MaxP)
        auxD(grado) = X
        auxV(grado) = V
        auxAr(grado) = Ar
        auxAa(grado) = Aa
    End Sub

    ''' <summary>
    ''' Omega is 2π/T, so T = 0.5 s gives about 12.566 rad/s, and T must be nonzero. Results go to
    ''' D1gl, V1gl, Ar1gl and Aa1gl, replacing those of any earlier instance.
    ''' </summary>
    Public Sub New(ByVal T As Double, ByVal Xi As Double, _
    ByVal x0 As Double, ByVal v0 As Double, ByVal DatosSeñal1() As Double, ByVal MaxP As Integer, _
    ByVal dt As Double)
        ' constructor de la clase respuesta de oscilador simple 
        'calculo de la frecuencia a partir del periodo 
        Omega = ((2 / T) * pi)
        amort = Xi
        Xo = x0
        Vo = v0
        deltaT = dt
        ' OmegaD needs Xi below 1: Xi = 1 gives zero, and later divisions by it fail, while Xi
        ' above 1 takes the root of a negative number and gives NaN. With Xi = 0.05, OmegaD is
        ' about 0.99875 Omega.
        OmegaD = Omega * Math.Sqrt(1 - amort ^ 2)
        ' enviar llamar a la funciones para construir la respuesta
        Me.variablesESC()
        Me.ochoconstantesA()
        Me.metodoJaramilloA(DatosSeñal1, MaxP)
        ' asignar a D1gl, V1gl, Ar1gl y Aa1gl
        D1gl = X
        V1gl = V
        Ar1gl = Ar
        Aa1gl = Aa
    End Sub

    Private Sub variablesESC()
        ' funcion que obtiene los valores para las exponenciales
        E = Math.Exp(-amort * Omega * deltaT)
        S = Math.Sin(OmegaD * deltaT)
        C = Math.Cos(OmegaD * deltaT)
        E1 = E
    End Sub

    ''' <summary>
    ''' deltaT, Omega and OmegaD must be nonzero, since all of them divide several constants.
    ''' </summary>
    Private Sub ochoconstantesA()
        '   *codigo para obtener las ocho constantes de jaramillo*
        ' constante a1
        ctes.a1 = E * (amort * Omega * S / OmegaD + C)
        ' constante a2
        ctes.a2 = E * S / OmegaD
        ' constante a3
        Dim divid As Double = amort * Omega + ((2 * amort ^ 2) - 1) / deltaT
        Dim multi As Double = (2 * amort / (deltaT * Omega))
        ctes.a3 = (((divid * S / OmegaD) + (1 + multi) * C) * E - multi) / (Omega ^ 2)
        ' constante a4
        Dim exp1 As Double = (((2 * amort ^ 2) - 1) * S / (OmegaD * deltaT))
        ctes.a4 = ((-exp1 - multi * C) * E - 1 + multi) / (Omega ^ 2)
        ' constante b1
        ctes.b1 = -1 * E * S * Omega / Math.Sqrt(1 - amort ^ 2)
        ' constante b2
        ctes.b2 = ((-amort * Omega * S / OmegaD) + C) * E
        ' constante b3
        Dim NumExp As Double = amort * (-1 + amort * deltaT * Omega + 2 * amort ^ 2)
        Dim DenoExp As Double = Omega * OmegaD * deltaT
        Dim Exp3 As Double = NumExp / DenoExp
        Dim Exp4 As Double = (deltaT * Omega + 2 * amort) * OmegaD / (deltaT * Omega ^ 3)
        Dim Exp5 As Double = ((-Exp3 - Exp4) * S)
        Dim exp6 As Double = amort * (deltaT * Omega + 2 * amort) / (deltaT * Omega ^ 2)
        Dim exp7 As Double = (-1 + amort * deltaT * Omega + 2 * amort ^ 2) / (deltaT * Omega ^ 2)
        Dim exp8 As Double = 1 / (Omega ^ 2 * deltaT)
        ctes.b3 = (Exp5 + (-exp6 + exp7) * C) * E + exp8
        ' constante b4
        ctes.b4 = (-1 + E * (amort * S / Math.Sqrt(1 - amort ^ 2) + C)) / (deltaT * Omega ^ 2)
    End Sub

    ' funcion que construye la respuesta a partir de las 8 constantes de 
    ' respuesta de Jaramillo 
    Private Sub metodoJaramilloA(ByVal acelerograma() As Double, ByVal MaxP As Integer)
        ' Index 0 stays unused. MaxP must be at least 1, and acelerograma must reach index MaxP.
        ReDim X(0 To MaxP)
        ReDim V(0 To MaxP)
        ReDim Ar(0 To MaxP)
        ReDim Aa(0 To MaxP)
        ' obtener la respuesta para z0 y v0
        X(1) = Xo
        V(1) = Vo
        ' Relative acceleration follows from the equation of motion, and adding the ground
        ' acceleration back gives the absolute one.
        Ar(1) = -acelerograma(1) - 2 * amort * Omega * V(1) - Omega ^ 2 * X(1)
        Aa(1) = Ar(1) + acelerograma(1)
        For i = 2 To MaxP
            ' Each step uses only the previous state and the ground acceleration at both ends of
            ' the step: the a constants give displacement and the b constants give velocity.
            X(i) = ctes.a1 * X(i - 1) + ctes.a2 * V(i - 1) + ctes.a3 * acelerograma(i - 1) + ctes.a4 * acelerograma(i)
            V(i) = ctes.b1 * X(i - 1) + ctes.b2 * V(i - 1) + ctes.b3 * acelerograma(i - 1) + ctes.b4 * acelerograma(i)
            Ar(i) = -acelerograma(i) - 2 * amort * Omega * V(i) - Omega ^ 2 * X(i)
            Aa(i) = Ar(i) + acelerograma(i)
        Next
    End Sub

    ''' <summary>
    ''' Returning the structure as Object boxes a copy, so changes made by the caller never reach
    ''' ctes.
    ''' </summary>
    Public ReadOnly Property ConstantesVGL() As Object
        Get
            ' manda apublico las ocho constantes 
            Return ctes
        End Get
    End Property

End Class
