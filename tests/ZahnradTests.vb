Imports WindowsApplication1

Public Class ZahnradTests

    ''' <summary>
    ''' Chooses the generator by the sign of ZaehneZahl and returns the gear, so a test can build
    ''' and fill an outline in one expression.
    ''' </summary>
    Private Shared Function Generated(ByVal gear As Zahnrad) As Zahnrad
        If gear.ZaehneZahl < 0 Then gear.GenerateInternalPoints() Else gear.GeneratePoints()
        Return gear
    End Function

    ''' <summary>
    ''' Gives the distance of a row's point from the gear centre.
    ''' </summary>
    Private Shared Function Radius(ByVal gear As Zahnrad, ByVal row As Integer) As Double
        Return Math.Sqrt(gear.Punkte(row, 0) ^ 2 + gear.Punkte(row, 1) ^ 2)
    End Function

    ''' <summary>
    ''' The result includes the closing row, which is a copy of row 0.
    ''' </summary>
    Private Shared Function Radii(ByVal gear As Zahnrad) As Double()
        Return Enumerable.Range(0, gear.Punkte.GetLength(0)).Select(Function(row) Radius(gear, row)).ToArray()
    End Function

    <Fact>
    Public Sub OutlineHasTwoFlanksPerToothAndIsClosed()
        For Each gear As Zahnrad In {Generated(New Zahnrad(1, 8, 5)), Generated(New Zahnrad(1, -50, 3))}
            ' For 8 teeth and 5 segments this is 2·6·8 = 96: rows 0 to 96, the last one closing
            ' the outline.
            Dim last As Integer = 2 * (gear.nPunkte + 1) * Math.Abs(gear.ZaehneZahl)
            Assert.Equal(last, gear.Punkte.GetUpperBound(0))
            Assert.Equal(1, gear.Punkte.GetUpperBound(1))
            ' The closing row is copied, so exact equality holds without a tolerance.
            Assert.Equal(gear.Punkte(0, 0), gear.Punkte(last, 0))
            Assert.Equal(gear.Punkte(0, 1), gear.Punkte(last, 1))
        Next
    End Sub

    ''' <summary>
    ''' External: tip m(z + 2), root m(z - 2.5). Internal: the tips point inward, tip m(|z| - 2),
    ''' root m(|z| + 2.5), and the pitch diameter stays positive.
    ''' </summary>
    <Fact>
    Public Sub TipAndRootCirclesOfExternalAndInternalGear()
        ' With module 2 and 8 teeth, the pitch radius is 8, the tip 8 + 2 = 10 and the root 8 -
        ' 2.5 = 5.5, reached by the last and first flank rows.
        Dim planet As Zahnrad = Generated(New Zahnrad(2, 8, 10))
        Assert.Equal(16, planet.TeilkreisDurchmesser, 9)
        Assert.Equal(20, planet.KopfkreisDurchmesser, 9)
        Assert.Equal(10, Radii(planet).Max(), 9)
        Assert.Equal(5.5, Radii(planet).Min(), 9)

        ' The ring pitch radius is 50, with tips at 50 - 2 = 48 and the root at 50 + 2.5 = 52.5.
        Dim ring As Zahnrad = Generated(New Zahnrad(2, -50, 10))
        Assert.Equal(100, ring.TeilkreisDurchmesser, 9)
        Assert.Equal(96, ring.KopfkreisDurchmesser, 9)
        Assert.Equal(48, Radii(ring).Min(), 9)
        Assert.Equal(52.5, Radii(ring).Max(), 9)
    End Sub

    ''' <summary>
    ''' Where the outline crosses +y, the external gear has a tooth (tip circle) and the internal
    ''' gear a space (root circle), so planet 0 meshes with the ring.
    ''' </summary>
    <Fact>
    Public Sub ExternalToothAndInternalSpaceAreCentredOnPlusY()
        For Each gear As Zahnrad In {Generated(New Zahnrad(1, 8, 20)), Generated(New Zahnrad(1, -50, 20))}
            ' Atan2(x, y) measures the angle from +y towards +x, as Punkte does, so the smallest
            ' absolute value marks the row nearest +y.
            Dim nearest As Integer = Enumerable.Range(0, gear.Punkte.GetLength(0)).
                OrderBy(Function(row) Math.Abs(Math.Atan2(gear.Punkte(row, 0), gear.Punkte(row, 1)))).First()
            ' The rows nearest +y are the flank ends of piece 0 at rAussen, which is the tip
            ' circle for the external gear and the root circle for the internal one.
            Dim expected As Double = If(gear.ZaehneZahl > 0, gear.KopfkreisDurchmesser / 2, gear.Modul * (Math.Abs(gear.ZaehneZahl) + 2.5) / 2)
            Assert.Equal(expected, Radius(gear, nearest), 9)
            Assert.True(gear.Punkte(nearest, 1) > 0)
        Next
    End Sub

    <Fact>
    Public Sub OutlineFollowsChangedModuleTeethAndSegments()
        Dim gear As Zahnrad = Generated(New Zahnrad(1, 8, 5))
        gear.Modul = 2
        ' Generation reads the fields when it is called, so the changed Modul gives a tip radius
        ' of 2·10/2 = 10.
        Assert.Equal(10, Radii(Generated(gear)).Max(), 9)
        gear.ZaehneZahl = 12
        ' Punkte is redimensioned on each call: 2·(5+1)·12 = 144.
        Assert.Equal(2 * 6 * 12, Generated(gear).Punkte.GetUpperBound(0))
        gear.nPunkte = 2
        ' With fewer segments the last row is 2·(2+1)·12 = 72.
        Assert.Equal(2 * 3 * 12, Generated(gear).Punkte.GetUpperBound(0))
    End Sub

End Class
