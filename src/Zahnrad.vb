''' <summary>
''' Involute spur gear (Zahnrad) with pressure angle 20°, addendum 1 module, dedendum 1.25 modules
''' and a tooth thickness of half the pitch on the pitch circle. ZaehneZahl is negative for the
''' internal gear. Punkte holds the closed outline in mm around the gear's own centre, rows 0 to
''' 2*(nPunkte+1)*|z| with the last row repeating the first, column 0 = x and column 1 = y. Angles
''' are measured from +y towards +x, as MainWindow places and turns the gears.
''' </summary>
Public Class Zahnrad
    Public Modul As Double
    Public ZaehneZahl As Integer
    Public nPunkte As Integer
    Public VerschiebungsFaktor As Double
    Public Punkte(,) As Double

    Const Eingriffswinkel As Double = 20 * Math.PI / 180

    Public Sub New(ByVal Modul As Double, ByVal ZaehneZahl As Integer, ByVal nPunkte As Integer)
        Me.Modul = Modul
        Me.ZaehneZahl = ZaehneZahl
        Me.nPunkte = nPunkte
    End Sub

    Public ReadOnly Property TeilkreisDurchmesser() As Double
        Get
            Return Modul * Math.Abs(ZaehneZahl)
        End Get
    End Property

    ''' <summary>
    ''' The internal gear's tips point inward, so its tip circle lies inside the pitch circle.
    ''' </summary>
    Public ReadOnly Property KopfkreisDurchmesser() As Double
        Get
            Return Modul * (Math.Abs(ZaehneZahl) + 2 * Math.Sign(ZaehneZahl))
        End Get
    End Property

    ''' <summary>
    ''' External gear: tooth k is centred at 2πk/|z|, its flanks run from the root to the tip circle.
    ''' </summary>
    Public Sub GeneratePoints()
        GenerateOutline(TeilkreisDurchmesser / 2 - 1.25 * Modul, TeilkreisDurchmesser / 2 + Modul)
    End Sub

    ''' <summary>
    ''' Internal gear: its tooth spaces have the shape of an external gear's teeth, space k centred at
    ''' 2πk/|z|, from the tip circle inside the pitch circle out to the root circle.
    ''' </summary>
    Public Sub GenerateInternalPoints()
        GenerateOutline(TeilkreisDurchmesser / 2 - Modul, TeilkreisDurchmesser / 2 + 1.25 * Modul)
    End Sub

    ''' <summary>
    ''' For each of the |z| pieces, one flank from rInnen out to rAussen and the other back. psi is half
    ''' the piece's angle at radius r, the same for every piece: a quarter pitch on the pitch circle,
    ''' narrowing outward along the involute of the base circle, and constant (a radial flank) inside
    ''' the base circle.
    ''' </summary>
    Private Sub GenerateOutline(ByVal rInnen As Double, ByVal rAussen As Double)
        Dim z As Integer = Math.Abs(ZaehneZahl)
        Dim rGrund As Double = TeilkreisDurchmesser / 2 * Math.Cos(Eingriffswinkel)
        Dim k, i, n As Integer
        Dim r, psi, mitte As Double

        ReDim Punkte(2 * (nPunkte + 1) * z, 1)
        For i = 0 To nPunkte
            r = rInnen + (rAussen - rInnen) * i / nPunkte
            psi = Math.PI / (2 * z) + Involute(Eingriffswinkel) - Involute(Math.Acos(rGrund / Math.Max(r, rGrund)))
            For k = 0 To z - 1
                mitte = 2 * Math.PI * k / z
                n = 2 * (nPunkte + 1) * k
                Punkte(n + i, 0) = r * Math.Sin(mitte - psi)
                Punkte(n + i, 1) = r * Math.Cos(mitte - psi)
                Punkte(n + 2 * nPunkte + 1 - i, 0) = r * Math.Sin(mitte + psi)
                Punkte(n + 2 * nPunkte + 1 - i, 1) = r * Math.Cos(mitte + psi)
            Next
        Next
        Punkte(2 * (nPunkte + 1) * z, 0) = Punkte(0, 0)
        Punkte(2 * (nPunkte + 1) * z, 1) = Punkte(0, 1)
    End Sub

    Private Shared Function Involute(ByVal alpha As Double) As Double
        Return Math.Tan(alpha) - alpha
    End Function

End Class
