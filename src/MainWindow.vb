''' <summary>
''' Draws a planetary gear set (an internal gear, a sun and a ring of identical planets) on the
''' form, and exports the same geometry as DXF or SVG. Three Zahnrad objects and the planet count
''' are the shared state. The Leave handlers clamp text box values into them, derive the sun's tooth
''' count as |internal| minus twice the planet's, and set the two interference warnings.
''' MainWindow_Paint regenerates every gear's points and places them through DrawZahnrad and
''' DrawAxis; nothing repaints until Refresh is called from the Draw button or a resize.
''' ButtonSave_Click must set DirectoryName and FileName before WriteDXF or WriteSVG runs, and the
''' writers reuse the points from the last paint instead of generating their own.
''' </summary>
Public Class MainWindow
    ''' <summary>
    ''' The internal gear; its tooth count is kept negative (-200..-10 after its Leave handler),
    ''' which is why the code wraps it in Math.Abs or negates it wherever a positive count is
    ''' needed.
    ''' </summary>
    Dim ZahnradInternal As Zahnrad
    Dim ZahnradPlanet As Zahnrad
    ''' <summary>
    ''' Number of planets drawn and exported: 6 at load and 1..100 after the planet count box is
    ''' left, so it is never zero as a Mod divisor or a loop bound.
    ''' </summary>
    Dim nPlaneten As Integer
    ''' <summary>
    ''' The sun's tooth count is never entered directly; every handler recomputes it from the other
    ''' two gears.
    ''' </summary>
    Dim ZahnradSun As Zahnrad
    ''' <summary>
    ''' FileName and DirectoryName are filled by ButtonSave_Click and read by WriteDXF and WriteSVG,
    ''' which open DirectoryName + FileName; DirectoryName is built to end in a separator so that
    ''' this concatenation forms a path.
    ''' </summary>
    Dim FileName As String
    Dim DirectoryName As String


    Private Sub MainWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paint and the Leave handlers all use these three objects, so they are built from the
        ' text boxes' initial text before the form is first shown.
        ZahnradInternal = New Zahnrad(TextBoxModule.Text, TextBoxInternalGearTeeth.Text, 100)
        ZahnradPlanet = New Zahnrad(TextBoxModule.Text, TextBoxPlanetGearTeeth.Text, 100)
        ' Sun teeth = -(internal) - 2*planet. The unary minus turns the text into a number before
        ' the subtraction, so internal -60 and planet 20 give 60 - 40 = 20.
        ZahnradSun = New Zahnrad(TextBoxModule.Text, -TextBoxInternalGearTeeth.Text - 2 * TextBoxPlanetGearTeeth.Text, 100)
        nPlaneten = 6
        TextBoxDirectory.Name = MyDocsPath()
        ' Text is the value ButtonSave_Click reads later, so the default save folder is My
        ' Documents.
        TextBoxDirectory.Text = MyDocsPath()
    End Sub

    Private Sub ButtonDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDraw.Click


        ' Refresh invalidates the form and repaints it at once, so MainWindow_Paint rebuilds every
        ' gear from the current values.
        Me.Refresh()

    End Sub

    Private Sub MainWindow_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Recalculate points based on user input
        ZahnradInternal.GenerateInternalPoints()
        ' Points are regenerated on every paint. The DXF and SVG writers do not regenerate them;
        ' they read the Punkte arrays left by the most recent paint.
        ZahnradPlanet.GeneratePoints()
        ' The sun count is derived again before its points are generated, so it matches the other
        ' two gears at draw time; internal -48 and planet 15 give 48 - 30 = 18.
        ZahnradSun.ZaehneZahl = -ZahnradInternal.ZaehneZahl - 2 * ZahnradPlanet.ZaehneZahl
        ZahnradSun.GeneratePoints()

        Dim CanvasCenter() As Integer, CanvasWidth As Integer, CanvasHeigth As Integer, PlanetMovement As Double

        ' sender is the form itself, read late-bound as Object, so these are the form's outer
        ' Width and Height.
        CanvasWidth = sender.Width
        CanvasHeigth = sender.Height

        ' Zoom maps model units to pixels so that the internal gear's span of |z|*module plus two
        ' modules fills 70% of the tighter free dimension. Example: |z| = 60, module 1 and a
        ' 600-pixel height give 0.7*600/62 ≈ 6.77 pixels per unit.
        Dim ScaleHeigth As Double = 0.7 * CanvasHeigth / (Math.Abs(ZahnradInternal.ZaehneZahl) * ZahnradInternal.Modul + 2 * ZahnradInternal.Modul)
        ' The width excludes GroupBox3 on the left edge of the form. The planet's module stands in
        ' here, and the module handler always sets it equal to the internal gear's.
        Dim ScaleWidth As Double = 0.7 * (CanvasWidth - GroupBox3.Width) / (Math.Abs(ZahnradInternal.ZaehneZahl) * ZahnradInternal.Modul + 2 * ZahnradPlanet.Modul)
        Dim Zoom As Double = Math.Min(ScaleHeigth, ScaleWidth)

        ' Center of gear 1 [pixel]
        CanvasCenter = {CType((GroupBox3.Width + (CanvasWidth - GroupBox3.Width) / 2), Integer), CType(CanvasHeigth / 2, Integer)}

        ' Movement of the planets
        PlanetMovement = (ZahnradInternal.TeilkreisDurchmesser - ZahnradPlanet.TeilkreisDurchmesser) * 0.5

        ' Draw internal gear
        DrawZahnrad(e, ZahnradInternal, CanvasCenter, 0, 0, 0, Zoom, 3)

        ' Draw axis
        DrawAxis(e, CanvasCenter, 0, 0, Zoom)

        ' Draw headdiameter of internal gear
        DrawCircle(e, CanvasCenter, (0.5 * ZahnradInternal.KopfkreisDurchmesser + 3 * ZahnradInternal.Modul), Zoom)

        ' draw sun gear
        If ZahnradPlanet.ZaehneZahl Mod 2 = 0 Then
            ' rotation
            Dim sunrot As Double
            ' Half a sun tooth pitch in radians: with 20 sun teeth, 0.5/20*2*3.1415926 ≈ 0.157
            ' rad, or 9°. This turn is applied only when the planet's tooth count is even.
            sunrot = 0.5 / ZahnradSun.ZaehneZahl * 2 * 3.1415926
            DrawZahnrad(e, ZahnradSun, CanvasCenter, 0, 0, sunrot, Zoom, 3)
        Else
            DrawZahnrad(e, ZahnradSun, CanvasCenter, 0, 0, 0, Zoom, 3)
        End If

        ' Draw planets and axis
        Dim I As Integer

        ' phi spaces the planets evenly around the centre. gamma turns each planet by phi times (1
        ' minus the ratio of the internal to the planet TeilkreisDurchmesser); for a ratio of 3,
        ' phi = 60° gives gamma = 60° - 180° = -120°.
        Dim phi As Double, gamma As Double

        ' Each planet is offset PlanetMovement model units from the centre, which is half the
        ' difference of the two TeilkreisDurchmesser values, and gets a red axis cross at its
        ' centre.
        For I = 0 To nPlaneten - 1
            ' Current angle of the planet

            phi = I / nPlaneten * 2 * 3.1415926
            ' Rotation of the planet
            gamma = phi - ZahnradInternal.TeilkreisDurchmesser / ZahnradPlanet.TeilkreisDurchmesser * phi
            ' Draw current point
            DrawZahnrad(e, ZahnradPlanet, CanvasCenter, PlanetMovement, phi, gamma, Zoom, 2)

            ' Draw axis
            DrawAxis(e, CanvasCenter, PlanetMovement, phi, Zoom)

        Next



    End Sub

    ''' <summary>
    ''' Draws one gear as a single closed polygon. Each profile point is rotated by Beta about the
    ''' gear's own origin and scaled by Zoom; the gear's centre is then offset from Center by Radius
    ''' along angle Alpha. Alpha = 0 puts that offset straight down on screen (+Y), because X uses
    ''' sin and Y uses cos.
    ''' </summary>
    Private Sub DrawZahnrad(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal Zahnr As Zahnrad, ByVal Center() As Integer, ByVal Radius As Double, ByVal Alpha As Double, ByVal Beta As Double, ByVal Zoom As Double, ByVal ColorNum As Integer)
        ' ColorNum = 1 gear profile green
        ' ColorNum = 2 gear profile yellow
        ' ColorNum = 3 gear gear black

        ' Pen
        Dim penholder As New Pen(Color.Black, 2)
        ' All three pens are created on every call and disposed together at the end, whichever one
        ' was used.
        Dim pengreen As New Pen(Color.Green, 2)
        Dim penyellow As New Pen(Color.Yellow, 2)

        ' Array of points
        Dim Msp(2 * (Zahnr.nPunkte + 1) * System.Math.Abs(Zahnr.ZaehneZahl)) As Point

        Dim mcos, sinus, tcos, tsin As Double

        ' Alpha positions the gear's centre and Beta rotates its profile; their sines and cosines
        ' are computed once per gear, not once per point.
        sinus = Math.Sin(Alpha)
        mcos = Math.Cos(Alpha)
        tsin = Math.Sin(Beta)
        tcos = Math.Cos(Beta)
        Dim punktnr As Integer

        ' Reads rows 0 through 2*(nPunkte+1)*|ZaehneZahl| of Punkte, inclusive, which is the same
        ' bound both writers use. With nPunkte 100 and 20 teeth that is 4041 points. Abs keeps the
        ' internal gear's negative count from producing an empty loop.
        For punktnr = 0 To (2 * (Zahnr.nPunkte + 1) * System.Math.Abs(Zahnr.ZaehneZahl))

            ' Centre plus offset along sin(Alpha) plus the rotated point. Int floors only the
            ' rotated profile part before the whole sum is converted to Integer, so neighbouring
            ' points can round differently by one pixel.
            Msp(punktnr).X = CType(Center(0) + Zoom * Radius * sinus + Int(Zoom * (tcos * Zahnr.Punkte(punktnr, 0) + tsin * Zahnr.Punkte(punktnr, 1))), Integer)
            Msp(punktnr).Y = CType(Center(1) + Zoom * Radius * mcos + Int(Zoom * (-tsin * Zahnr.Punkte(punktnr, 0) + tcos * Zahnr.Punkte(punktnr, 1))), Integer)

        Next
        ' Any ColorNum other than 1, 2 or 3 draws nothing. Paint passes 2 for the planets and 3
        ' for the internal and sun gears.
        If ColorNum = 1 Then

            e.Graphics.DrawPolygon(pengreen, Msp)

        ElseIf ColorNum = 2 Then

            e.Graphics.DrawPolygon(penyellow, Msp)

        ElseIf ColorNum = 3 Then

            e.Graphics.DrawPolygon(penholder, Msp)

        End If
        penholder.Dispose() : pengreen.Dispose() : penyellow.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a red 20-pixel cross Radius model units from CenterGear along Alpha. It uses the same
    ''' sin/cos placement as DrawZahnrad, so each cross lands on its gear's centre, and Radius 0
    ''' marks the main centre.
    ''' </summary>
    Private Sub DrawAxis(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal CenterGear() As Integer, ByVal Radius As Double, ByVal Alpha As Double, ByVal Zoom As Double)
        Dim penred As New Pen(Color.Red, 2)
        Dim C(1) As Integer
        C(0) = CType(CenterGear(0) + Zoom * Radius * Math.Sin(Alpha), Integer)
        C(1) = CType(CenterGear(1) + Zoom * Radius * Math.Cos(Alpha), Integer)

        e.Graphics.DrawLine(penred, C(0) - 10, C(1), C(0) + 10, C(1))
        e.Graphics.DrawLine(penred, C(0), C(1) - 10, C(0), C(1) + 10)
        penred.Dispose()
    End Sub

    ''' <summary>
    ''' GDI+ takes the circle's bounding box, so the corner is the centre minus Zoom*Radius and each
    ''' side is 2*Zoom*Radius. Centre (650, 300), Zoom 5 and Radius 34 give a 340-pixel box at (480,
    ''' 130).
    ''' </summary>
    Private Sub DrawCircle(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal CenterGear() As Integer, ByVal Radius As Double, ByVal Zoom As Double)
        Dim penholder As New Pen(Color.Black, 2)
        Dim x, y, w, h As Integer
        x = CType((CenterGear(0) - Zoom * Radius), Integer)
        y = CType((CenterGear(1) - Zoom * Radius), Integer)
        w = CType((2 * Zoom * Radius), Integer)
        h = CType((2 * Zoom * Radius), Integer)

        e.Graphics.DrawEllipse(penholder, x, y, w, h)
        penholder.Dispose()
    End Sub

    ''' <summary>
    ''' Builds three four-corner trapezoids above CenterGear, each with two corners at the
    ''' KopfkreisDurchmesser height and two at the lower zefb height. All twelve corners are drawn
    ''' as one closed green polygon in index order.
    ''' </summary>
    Private Sub DrawZahnstange(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal Zahnr As Zahnrad, ByVal CenterGear() As Integer, ByVal Zoom As Double)

        Dim pengreen As New Pen(Color.Green, 2)
        Dim sp(11) As Point

        Dim sx, radius, zefb, zkopf As Integer

        ' Radii are converted to pixels and rounded here; later expressions divide sx by Zoom to
        ' get back to model units before scaling again.
        radius = CType((Zoom * (Zahnr.TeilkreisDurchmesser / 2)), Integer)
        zkopf = CType((Zoom * (Zahnr.KopfkreisDurchmesser / 2)), Integer)

        ' zefb is half the TeilkreisDurchmesser, less one module, plus VerschiebungsFaktor times
        ' the internal gear's module, converted to pixels above the centre.
        zefb = CType((Zoom * (Zahnr.TeilkreisDurchmesser / 2 - Zahnr.Modul + Zahnr.VerschiebungsFaktor * ZahnradInternal.Modul)), Integer)
        ' sx is a quarter of Modul*3.1415926 in pixels. Module 2 at Zoom 5 gives about 7.85, which
        ' is stored as 8.
        sx = CType((Zoom * (Zahnr.Modul * 3.1415926 / 4)), Integer)

        ' rechteckige Zahnstange

        ' In Skalierung des Hauptfensters
        ' Oberer Teil zahngrund

        sp(0).X = CType(CenterGear(0) + Zoom * ((-sx) / Zoom - 1 * (0.364 * Zahnr.Modul)), Integer)
        ' Points 0-3 are the middle trapezoid. Points 0 and 3 sit at the zkopf height, points 1
        ' and 2 at zefb, and every corner is 0.364 module sideways from ±sx.
        sp(0).Y = CType((CenterGear(1) - zkopf), Integer)
        sp(1).X = CType(CenterGear(0) + Zoom * ((-sx) / Zoom + 1 * (0.364 * Zahnr.Modul)), Integer)
        sp(1).Y = CType((CenterGear(1) - zefb), Integer)

        ' Index 3 is filled before index 2, but the polygon is drawn in index order, so the
        ' outline runs 0, 1, 2, 3.
        sp(3).X = CType(CenterGear(0) + Zoom * ((sx) / Zoom + 1 * (0.364 * Zahnr.Modul)), Integer)
        sp(3).Y = CType(CenterGear(1) - zkopf, Integer)
        sp(2).X = CType(CenterGear(0) + Zoom * ((sx) / Zoom - 1 * (0.364 * Zahnr.Modul)), Integer)
        sp(2).Y = CType(CenterGear(1) - zefb, Integer)

        ' mittlerer teil
        sp(4).X = CType(CenterGear(0) + Zoom * ((-sx) / Zoom - 1 * (0.364 * Zahnr.Modul) - Zahnr.Modul * 3.1415), Integer)
        ' Points 4-7 repeat the same shape shifted left by Modul*3.1415.
        sp(4).Y = CType(CenterGear(1) - zkopf, Integer)
        sp(5).X = CType(CenterGear(0) + Zoom * ((-sx) / Zoom + 1 * (0.364 * Zahnr.Modul) - Zahnr.Modul * 3.1415), Integer)
        sp(5).Y = CType(CenterGear(1) - zefb, Integer)

        sp(7).X = CType(CenterGear(0) + Zoom * ((sx) / Zoom + 1 * (0.364 * Zahnr.Modul) - Zahnr.Modul * 3.1415), Integer)
        sp(7).Y = CType(CenterGear(1) - zkopf, Integer)
        sp(6).X = CType(CenterGear(0) + Zoom * ((sx) / Zoom - 1 * (0.364 * Zahnr.Modul) - Zahnr.Modul * 3.1415), Integer)
        sp(6).Y = CType(CenterGear(1) - zefb, Integer)


        ' unterer teil
        sp(8).X = CType(CenterGear(0) + Zoom * ((-sx) / Zoom - 1 * (0.364 * ZahnradInternal.Modul) + ZahnradInternal.Modul * 3.1415), Integer)
        ' Points 8-11 repeat it shifted right by one step, using ZahnradInternal's module rather
        ' than Zahnr's for the sideways offsets.
        sp(8).Y = CType(CenterGear(1) - zkopf, Integer)
        sp(9).X = CType(CenterGear(0) + Zoom * ((-sx) / Zoom + 1 * (0.364 * ZahnradInternal.Modul) + ZahnradInternal.Modul * 3.1415), Integer)
        sp(9).Y = CType(CenterGear(1) - zefb, Integer)

        sp(11).X = CType(CenterGear(0) + Zoom * ((sx) / Zoom + 1 * (0.364 * ZahnradInternal.Modul) + ZahnradInternal.Modul * 3.1415), Integer)
        sp(11).Y = CType(CenterGear(1) - zkopf, Integer)
        sp(10).X = CType(CenterGear(0) + Zoom * ((sx) / Zoom - 1 * (0.364 * ZahnradInternal.Modul) + ZahnradInternal.Modul * 3.1415), Integer)
        sp(10).Y = CType(CenterGear(1) - zefb, Integer)

        e.Graphics.DrawPolygon(pengreen, sp)
        pengreen.Dispose()
    End Sub

    ''' <summary>
    ''' Clamps the internal tooth count to -200..-10, with -10 for non-numeric text. It then
    ''' re-applies the planet cap, recomputes the sun and updates both warnings. The handler does
    ''' not repaint; the drawing changes at the next Refresh.
    ''' </summary>
    Private Sub TextBoxInternalGearTeeth_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxInternalGearTeeth.Leave
        ' Calculates parameters based on values of inputpanel
        If Not IsNothing(ZahnradInternal) Then
            If IsNumeric(TextBoxInternalGearTeeth.Text) Then
                If CDbl(TextBoxInternalGearTeeth.Text) < -200 Then
                    ZahnradInternal.ZaehneZahl = -200 : TextBoxInternalGearTeeth.Text = "-200"
                ElseIf CDbl(TextBoxInternalGearTeeth.Text) > -10 Then
                    ZahnradInternal.ZaehneZahl = -10 : TextBoxInternalGearTeeth.Text = "-10"
                Else
                    ' CType rounds halves to the even integer, so -45.5 becomes -46 and -44.5
                    ' becomes -44.
                    ZahnradInternal.ZaehneZahl = CType(CDbl(TextBoxInternalGearTeeth.Text), Int32)
                End If
            Else
                ZahnradInternal.ZaehneZahl = -10 : TextBoxInternalGearTeeth.Text = "-10"
            End If
            ' Same cap |z|/2 - 2 as the planet handler, so the sun keeps at least 3 teeth: 23
            ' planet teeth for a 50-tooth ring.
            If (ZahnradPlanet.ZaehneZahl > Math.Abs(ZahnradInternal.ZaehneZahl) / 2 - 2) Then
                ' Abs is taken after halving, and CType then rounds halves to even. For -61 the
                ' cap is 30.5 - 2 = 28.5, so a 29-tooth planet is cut to 28.
                ZahnradPlanet.ZaehneZahl = CType(Math.Abs(ZahnradInternal.ZaehneZahl / 2) - 2, Int32)
                TextBoxPlanetGearTeeth.Text = ZahnradPlanet.ZaehneZahl
            End If

            ' The sun gets the teeth left over after two planets: |internal| 60 with an 18-tooth
            ' planet leaves 24.
            ZahnradSun.ZaehneZahl = Math.Abs(ZahnradInternal.ZaehneZahl) - 2 * ZahnradPlanet.ZaehneZahl
            TextBoxSunGearTeeth.Text = ZahnradSun.ZaehneZahl

            ' Shows the warning unless |internal| + sun is a multiple of nPlaneten. With 6
            ' planets, 60 + 24 = 84 leaves remainder 0 and clears the message, while 60 + 20 = 80
            ' leaves 2 and shows it.
            If (Math.Abs(ZahnradInternal.ZaehneZahl) + ZahnradSun.ZaehneZahl) Mod nPlaneten <> 0 Then
                Check2.Text = "Planets interfere with sun gear!"
                Check2.ForeColor = Color.Red
            Else
                Check2.Text = ""
            End If
            ' Clears the message when planet + 2 is below (planet + sun)*sin(π/nPlaneten), or when
            ' there is only one planet. With 6 planets, planet 18 and sun 24 pass (20 < 42*0.5 =
            ' 21); planet 20 and sun 20 fail (22 < 20 is false).
            If ((ZahnradPlanet.ZaehneZahl + 2 < (ZahnradPlanet.ZaehneZahl + ZahnradSun.ZaehneZahl) * Math.Sin(3.1415926 / nPlaneten)) Or nPlaneten = 1) Then
                Check3.Text = ""
            Else
                Check3.Text = "Planets interfere with each other!"
                Check3.ForeColor = Color.Red
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow as the internal gear handler, but for the planet: clamped to 3..100, with 10 for
    ''' non-numeric text, then capped at |internal|/2 - 2. For the smallest allowed internal gear of
    ''' 10 teeth that cap is exactly 3.
    ''' </summary>
    Private Sub TextBoxPlanetGearTeeth_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxPlanetGearTeeth.Leave
        ' Calculates parameters based on values of inputpanel
        If Not IsNothing(ZahnradPlanet) Then
            If IsNumeric(TextBoxPlanetGearTeeth.Text) Then
                If CDbl(TextBoxPlanetGearTeeth.Text) > 100 Then
                    ZahnradPlanet.ZaehneZahl = 100 : TextBoxPlanetGearTeeth.Text = "100"
                ElseIf CDbl(TextBoxPlanetGearTeeth.Text) < 3 Then
                    ZahnradPlanet.ZaehneZahl = 3 : TextBoxPlanetGearTeeth.Text = "3"
                Else
                    ZahnradPlanet.ZaehneZahl = CType(CDbl(TextBoxPlanetGearTeeth.Text), Int32)
                End If
            Else
                ZahnradPlanet.ZaehneZahl = 10 : TextBoxPlanetGearTeeth.Text = "10"
            End If
            If (ZahnradPlanet.ZaehneZahl > Math.Abs(ZahnradInternal.ZaehneZahl) / 2 - 2) Then
                ZahnradPlanet.ZaehneZahl = CType(Math.Abs(ZahnradInternal.ZaehneZahl / 2) - 2, Int32)
                TextBoxPlanetGearTeeth.Text = ZahnradPlanet.ZaehneZahl
            End If
            ' The sun and both warnings are recomputed exactly as after an internal gear edit, so
            ' the two tooth boxes can be edited in either order.
            ZahnradSun.ZaehneZahl = Math.Abs(ZahnradInternal.ZaehneZahl) - 2 * ZahnradPlanet.ZaehneZahl
            TextBoxSunGearTeeth.Text = ZahnradSun.ZaehneZahl

            If (Math.Abs(ZahnradInternal.ZaehneZahl) + ZahnradSun.ZaehneZahl) Mod nPlaneten <> 0 Then
                Check2.Text = "Planets interfere with sun gear!"
                Check2.ForeColor = Color.Red
            Else
                Check2.Text = ""
            End If
            If ((ZahnradPlanet.ZaehneZahl + 2 < (ZahnradPlanet.ZaehneZahl + ZahnradSun.ZaehneZahl) * Math.Sin(3.1415926 / nPlaneten)) Or nPlaneten = 1) Then
                Check3.Text = ""
            Else
                Check3.Text = "Planets interfere with each other!"
                Check3.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' One module is shared by all three gears. Values up to 0.01 become 0.01, values above 10
    ''' become 10, and non-numeric text becomes 1. Warnings are not rechecked, because both checks
    ''' depend only on tooth counts.
    ''' </summary>
    Private Sub TextBoxModule_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxModule.Leave
        ' Calculates parameters based on values of inputpanel
        If Not IsNothing(ZahnradInternal) Then
            If IsNumeric(TextBoxModule.Text) Then
                If CDbl(TextBoxModule.Text) <= 0.01 Then
                    ZahnradInternal.Modul = 0.01 : ZahnradPlanet.Modul = 0.01 : ZahnradSun.Modul = 0.01 : TextBoxModule.Text = "0.01"
                ElseIf CDbl(TextBoxModule.Text) > 10 Then
                    ZahnradInternal.Modul = 10 : ZahnradPlanet.Modul = 10 : ZahnradSun.Modul = 10 : TextBoxModule.Text = "10.0"
                Else
                    ZahnradInternal.Modul = CDbl(TextBoxModule.Text) : ZahnradPlanet.Modul = CDbl(TextBoxModule.Text) : ZahnradSun.Modul = CDbl(TextBoxModule.Text)
                End If
            Else
                ZahnradInternal.Modul = 1 : ZahnradPlanet.Modul = 1 : ZahnradSun.Modul = 1 : TextBoxModule.Text = "1.0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the same nPunkte on all three gears, clamped to 1..100 with 100 for non-numeric text.
    ''' nPunkte sets the polygon size 2*(nPunkte+1)*|teeth| + 1 used for both drawing and export.
    ''' </summary>
    Private Sub TextBoxGearPoints_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxGearPoints.Leave
        ' Calculates parameters based on values of inputpanel
        If Not IsNothing(ZahnradInternal) Then

            If IsNumeric(TextBoxGearPoints.Text) Then
                If CDbl(TextBoxGearPoints.Text) < 1 Then
                    ZahnradInternal.nPunkte = 1 : ZahnradPlanet.nPunkte = 1 : ZahnradSun.nPunkte = 1 : TextBoxGearPoints.Text = "1"
                ElseIf CDbl(TextBoxGearPoints.Text) > 100 Then
                    ZahnradInternal.nPunkte = 100 : ZahnradPlanet.nPunkte = 100 : ZahnradSun.nPunkte = 100 : TextBoxGearPoints.Text = "100"
                Else
                    ZahnradInternal.nPunkte = CType(CDbl(TextBoxGearPoints.Text), Int32) : ZahnradPlanet.nPunkte = CType(CDbl(TextBoxGearPoints.Text), Int32) : ZahnradSun.nPunkte = CType(CDbl(TextBoxGearPoints.Text), Int32)
                End If
            Else
                ZahnradInternal.nPunkte = 100 : ZahnradPlanet.nPunkte = 100 : ZahnradSun.nPunkte = 100 : TextBoxGearPoints.Text = "100"
            End If
        End If
    End Sub
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub


    ''' <summary>
    ''' Turns the directory text into a path ending in a separator, checks that the folder exists
    ''' and asks before overwriting. It then calls WriteDXF when RadioButton1 is checked, otherwise
    ''' WriteSVG, and treats a nonzero return as success.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        FileName = TextBoxFileName.Text
        Dim dirText As String = TextBoxDirectory.Text
        ' A root such as C:\ has no parent, and VB's = Nothing on a String is also true for an
        ' empty string, so the root's own full path is used.
        If IO.Path.GetDirectoryName(dirText) = Nothing Then
            DirectoryName = IO.Path.GetFullPath(dirText)
        ElseIf IO.Path.GetFileName(dirText) = "" Then
            DirectoryName = IO.Path.GetDirectoryName(dirText) + IO.Path.DirectorySeparatorChar
        Else
            ' Otherwise the last segment is treated as a folder: C:\Data\Gears becomes
            ' C:\Data\Gears\.
            DirectoryName = IO.Path.GetDirectoryName(dirText) + IO.Path.DirectorySeparatorChar + IO.Path.GetFileName(dirText) + IO.Path.DirectorySeparatorChar
        End If

        If My.Computer.FileSystem.DirectoryExists(DirectoryName) Then
            ' Dir returns an empty string when nothing matches, so a non-empty result means the
            ' target file already exists.
            If Dir(DirectoryName + FileName) <> "" Then
                Dim message1 As String = "Overwrite " & DirectoryName & FileName & " ?"
                ' Cancel leaves the existing file untouched and nothing is written.
                If MsgBox(message1, vbOKCancel, "File does exist!") = MsgBoxResult.Ok Then
                    If RadioButton1.Checked Then
                        If WriteDXF() Then
                            MessageBox.Show("File successfully saved!", " ")
                        End If
                    Else
                        If WriteSVG() Then
                            MessageBox.Show("File successfully saved!", " ")
                        End If
                    End If
                End If
            Else
                If RadioButton1.Checked Then
                    If WriteDXF() Then
                        MessageBox.Show("File successfully saved!", " ")
                    End If
                Else
                    If WriteSVG() Then
                        MessageBox.Show("File successfully saved!", " ")
                    End If
                End If
            End If
        Else
            MessageBox.Show("Folder does not exist!", " ")
        End If
    End Sub

    Private Sub CheckFileName()

    End Sub
    ''' <summary>
    ''' Opens a folder picker rooted at the Desktop; the later MyDocsPath assignment replaces the
    ''' first SelectedPath, so it opens in My Documents. Only OK copies the choice into the
    ''' directory box, which ButtonSave_Click reads on the next save.
    ''' </summary>
    Private Sub ButtonDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDirectory.Click
        Dim myfolder As New FolderBrowserDialog
        With myfolder
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = "c:\"
            .SelectedPath = MyDocsPath()

            .Description = "Select the destination directory"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxDirectory.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Emits one ENTITIES section: two origin circles and a closed POLYLINE for the internal gear,
    ''' a POLYLINE for the sun, then a POLYLINE and an axis circle for each planet. Returns 1 on
    ''' success. After any exception it returns the Integer default 0, which ButtonSave_Click treats
    ''' as failure.
    ''' </summary>
    Function WriteDXF() As Integer
        ' Writes a dxf R12 file from current values
        Const GERRORS As Integer = 0
        Const GNOERRORS As Integer = 1

        ' Set Output-format
        ' The culture is fixed and ignores user overrides, so the decimal separator does not
        ' depend on the Windows regional settings.
        Dim PointFormat As System.Globalization.NumberFormatInfo = New System.Globalization.CultureInfo("en-US", False).NumberFormat
        PointFormat.NumberDecimalSeparator = "."
        ' The N8 format inserts group separators for values of 1000 or more; emptying the
        ' separator keeps 1234.5 as 1234.50000000.
        PointFormat.NumberGroupSeparator = ""

        Dim dxfWriter As System.IO.StreamWriter
        dxfWriter = Nothing


        ' File open

        Try


            ' List Header
            dxfWriter = New IO.StreamWriter(DirectoryName + FileName)
            ' Each pair of lines is a DXF group code followed by its value: code 0 starts a
            ' section, entity or end marker, and code 2 names the section.
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("SECTION")
            dxfWriter.WriteLine("2")
            dxfWriter.WriteLine("ENTITIES")

            ' Internal Teilkreis       
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("CIRCLE")
            ' Codes 10 and 20 give the centre's X and Y, here the origin, and code 40 gives the
            ' radius, here one internal gear module.
            dxfWriter.WriteLine("10")
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("20")
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("40")
            dxfWriter.WriteLine(ZahnradInternal.Modul.ToString("N8", PointFormat))

            ' Internal Kopfkreis       
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("CIRCLE")
            dxfWriter.WriteLine("10")
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("20")
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("40")
            ' Same radius as the black circle in MainWindow_Paint and the SVG half-width.
            ' KopfkreisDurchmesser 62 with module 1 gives 31 + 3 = 34.
            dxfWriter.WriteLine((0.5 * ZahnradInternal.KopfkreisDurchmesser + 3 * ZahnradInternal.Modul).ToString("N8", PointFormat))

            ' Internalteeth
            Dim ipunkt As Integer
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("POLYLINE")
            dxfWriter.WriteLine("70")
            ' Flag 70 = 1 marks the polyline as closed. The 0 written before the loop and after
            ' every vertex introduces the next VERTEX or the final SEQEND.
            dxfWriter.WriteLine("1")
            dxfWriter.WriteLine("0")
            ' Writes the model coordinates from the last paint with no zoom, offset or rotation,
            ' so the internal gear sits on the origin.
            For ipunkt = 0 To (2 * (ZahnradInternal.nPunkte + 1) * System.Math.Abs(ZahnradInternal.ZaehneZahl))
                dxfWriter.WriteLine("VERTEX")
                dxfWriter.WriteLine("10")
                dxfWriter.WriteLine(ZahnradInternal.Punkte(ipunkt, 0).ToString("N8", PointFormat))
                dxfWriter.WriteLine("20")
                dxfWriter.WriteLine(ZahnradInternal.Punkte(ipunkt, 1).ToString("N8", PointFormat))
                dxfWriter.WriteLine("0")
            Next
            dxfWriter.WriteLine("SEQEND")

            ' draw sun gear
            Dim spunkt As Integer
            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("POLYLINE")
            dxfWriter.WriteLine("70")
            dxfWriter.WriteLine("1")
            dxfWriter.WriteLine("0")

            For spunkt = 0 To (2 * (ZahnradSun.nPunkte + 1) * System.Math.Abs(ZahnradSun.ZaehneZahl))
                ' Calculate rotation for odd teeth numbers
                Dim rot, cos, sin, x, y As Double
                rot = 0
                ' (planet + 1) Mod 2 <> 0 holds exactly when the planet tooth count is even, the
                ' same case in which MainWindow_Paint turns the sun by half a tooth.
                If (ZahnradPlanet.ZaehneZahl + 1) Mod 2 <> 0 Then
                    rot = (0.5 / ZahnradSun.ZaehneZahl) * 2 * 3.1415926
                End If
                sin = Math.Sin(rot)
                cos = Math.Cos(rot)
                ' Same rotation matrix as DrawZahnrad, without Zoom or an offset, so the exported
                ' sun matches the drawn sun in model units.
                x = cos * ZahnradSun.Punkte(spunkt, 0) + sin * ZahnradSun.Punkte(spunkt, 1)
                y = -sin * ZahnradSun.Punkte(spunkt, 0) + cos * ZahnradSun.Punkte(spunkt, 1)

                dxfWriter.WriteLine("VERTEX")
                dxfWriter.WriteLine("10")
                dxfWriter.WriteLine(x.ToString("N8", PointFormat))
                dxfWriter.WriteLine("20")
                dxfWriter.WriteLine(y.ToString("N8", PointFormat))
                dxfWriter.WriteLine("0")
            Next
            dxfWriter.WriteLine("SEQEND")

            ' Planetteeth

            Dim I As Integer
            For I = 0 To nPlaneten - 1

                ' Current angle of the planet
                Dim phi, gamma, cos, sin, cosp, sinp, planetmovement As Double

                ' Planet offset, phi and gamma repeat MainWindow_Paint's formulas. The screen, DXF
                ' and SVG copies must be changed together to keep the outputs matching.
                planetmovement = (ZahnradInternal.TeilkreisDurchmesser - ZahnradPlanet.TeilkreisDurchmesser) * 0.5

                phi = I / nPlaneten * 2 * 3.1415926
                ' Rotation of the planet
                gamma = phi - ZahnradInternal.TeilkreisDurchmesser / ZahnradPlanet.TeilkreisDurchmesser * phi
                sin = Math.Sin(phi)
                cos = Math.Cos(phi)
                sinp = Math.Sin(gamma)
                cosp = Math.Cos(gamma)

                Dim x, y As Double
                dxfWriter.WriteLine("0")

                Dim ppunkt As Integer

                dxfWriter.WriteLine("POLYLINE")
                dxfWriter.WriteLine("70")
                dxfWriter.WriteLine("1")
                dxfWriter.WriteLine("0")

                For ppunkt = 0 To (2 * (ZahnradPlanet.nPunkte + 1) * System.Math.Abs(ZahnradPlanet.ZaehneZahl))

                    ' Each point is rotated by gamma about the planet's own origin, then shifted
                    ' by planetmovement along (sin phi, cos phi), the same placement convention
                    ' used on screen.
                    x = planetmovement * sin + (cosp * ZahnradPlanet.Punkte(ppunkt, 0) + sinp * ZahnradPlanet.Punkte(ppunkt, 1))
                    y = planetmovement * cos + (-sinp * ZahnradPlanet.Punkte(ppunkt, 0) + cosp * ZahnradPlanet.Punkte(ppunkt, 1))

                    dxfWriter.WriteLine("VERTEX")
                    dxfWriter.WriteLine("10")
                    dxfWriter.WriteLine(x.ToString("N8", PointFormat))
                    dxfWriter.WriteLine("20")
                    dxfWriter.WriteLine(y.ToString("N8", PointFormat))
                    dxfWriter.WriteLine("0")
                Next
                dxfWriter.WriteLine("SEQEND")

                ' Planetenachse

                dxfWriter.WriteLine("0")
                dxfWriter.WriteLine("CIRCLE")
                dxfWriter.WriteLine("10")
                dxfWriter.WriteLine((planetmovement * sin).ToString("N8", PointFormat))
                dxfWriter.WriteLine("20")
                dxfWriter.WriteLine((planetmovement * cos).ToString("N8", PointFormat))
                dxfWriter.WriteLine("40")
                ' Each planet's axis is exported as a circle with a radius of one internal gear
                ' module at the planet centre.
                dxfWriter.WriteLine(ZahnradInternal.Modul.ToString("N8", PointFormat))

            Next

            dxfWriter.WriteLine("0")
            dxfWriter.WriteLine("ENDSEC")
            dxfWriter.WriteLine("0")
            ' ENDSEC closes the ENTITIES section and EOF ends the file.
            dxfWriter.WriteLine("EOF")

            ' DXF-File schliessen

            dxfWriter.Close()

        Catch ex As Exception
            ' Errors from opening or writing the file are shown in a message box and absorbed
            ' here, so the function returns 0 instead of raising.
            MsgBox(ex.Message)

            If dxfWriter IsNot Nothing Then
                dxfWriter.Close()
            End If
            Exit Function

        End Try

        WriteDXF = GNOERRORS

    End Function

    ''' <summary>
    ''' Writes the same geometry as WriteDXF, as SVG polylines and circles in millimetre units, with
    ''' the same 1-or-0 return convention.
    ''' </summary>
    Function WriteSVG() As Integer
        Const GERRORS As Integer = 0
        Const GNOERRORS As Integer = 1

        ' Set Output-format
        Dim PointFormat As System.Globalization.NumberFormatInfo = New System.Globalization.CultureInfo("en-US", False).NumberFormat
        PointFormat.NumberDecimalSeparator = "."
        PointFormat.NumberGroupSeparator = ""

        Dim svgWriter As System.IO.StreamWriter
        svgWriter = Nothing

        ' File open

        Try


            svgWriter = New IO.StreamWriter(DirectoryName + FileName)

            Dim ihalfwidth, iwidth As Double

            ' The half-width is the outer circle's radius. Width and height are twice that, and
            ' the viewBox starts at minus the half-width, so the origin is the image centre and
            ' one user unit is 1 mm. A radius of 34 gives a 68 mm square.
            ihalfwidth = (0.5 * ZahnradInternal.KopfkreisDurchmesser + 3 * ZahnradInternal.Modul)
            iwidth = 2 * ihalfwidth


            svgWriter.WriteLine("<?xml version=""1.0""?>")
            svgWriter.WriteLine("<!DOCTYPE svg PUBLIC ""-//W3C//DTD SVG 1.1//EN"" ""http://www.w3.org/Graphics/SVG/1.1/DTD/svg11.dtd"">")
            svgWriter.WriteLine("<svg ")
            svgWriter.WriteLine("version=""1.1""")
            svgWriter.WriteLine("xmlns=""http://www.w3.org/2000/svg""")
            svgWriter.WriteLine("width=""" + iwidth.ToString("N8", PointFormat) + "mm""")
            svgWriter.WriteLine("height=""" + iwidth.ToString("N8", PointFormat) + "mm""")
            svgWriter.WriteLine("viewBox=""" & (-ihalfwidth).ToString("N8", PointFormat) & " " & (-ihalfwidth).ToString("N8", PointFormat) & " " & iwidth.ToString("N8", PointFormat) & " " & iwidth.ToString("N8", PointFormat) & """")
            svgWriter.WriteLine(">")


            ' Internalteeth
            Dim ipunkt As Integer
            Dim ix, iy As Double

            ' Points go one per line as "x, y" inside the points attribute; SVG accepts both
            ' commas and whitespace as separators.
            svgWriter.WriteLine("<polyline points=""")
            For ipunkt = 0 To (2 * (ZahnradInternal.nPunkte + 1) * System.Math.Abs(ZahnradInternal.ZaehneZahl))
                ix = ZahnradInternal.Punkte(ipunkt, 0)
                iy = ZahnradInternal.Punkte(ipunkt, 1)
                svgWriter.WriteLine(ix.ToString("N8", PointFormat) + ", " + iy.ToString("N8", PointFormat))
            Next
            ' A percentage stroke-width is relative to the viewport size, so line weight scales
            ' with the overall image.
            svgWriter.WriteLine(""" style=""stroke:blue;stroke-width:0.2%;fill:none"" />")
            svgWriter.WriteLine("<circle cx=""0"" cy=""0"" r=""" + ihalfwidth.ToString("N8", PointFormat) + """ style=""stroke:blue;stroke-width:0.2%;fill:none""/>")
            svgWriter.WriteLine("<circle cx=""0"" cy=""0"" r=""" + ZahnradInternal.Modul.ToString("N8", PointFormat) + """ style=""stroke:green;stroke-width:0.2%;fill:none""/>")

            ' draw sun gear
            Dim spunkt As Integer

            svgWriter.WriteLine("<polyline points=""")

            For spunkt = 0 To (2 * (ZahnradSun.nPunkte + 1) * System.Math.Abs(ZahnradSun.ZaehneZahl))
                ' Calculate rotation for odd teeth numbers
                Dim rot, cos, sin, x, y As Double
                rot = 0
                ' Same even-planet test as Paint and WriteDXF.
                If (ZahnradPlanet.ZaehneZahl + 1) Mod 2 <> 0 Then
                    rot = (0.5 / ZahnradSun.ZaehneZahl) * 2 * 3.1415926
                End If
                sin = Math.Sin(rot)
                cos = Math.Cos(rot)
                x = cos * ZahnradSun.Punkte(spunkt, 0) + sin * ZahnradSun.Punkte(spunkt, 1)
                y = -sin * ZahnradSun.Punkte(spunkt, 0) + cos * ZahnradSun.Punkte(spunkt, 1)

                svgWriter.WriteLine(x.ToString("N8", PointFormat) + ", " + y.ToString("N8", PointFormat))
            Next

            svgWriter.WriteLine(""" style=""stroke:green;stroke-width:0.2%;fill:none"" />")


            ' Planetteeth

            Dim I As Integer
            For I = 0 To nPlaneten - 1

                ' Current angle of the planet
                Dim phi, gamma, cos, sin, cosp, sinp, planetmovement As Double

                planetmovement = (ZahnradInternal.TeilkreisDurchmesser - ZahnradPlanet.TeilkreisDurchmesser) * 0.5

                phi = I / nPlaneten * 2 * 3.1415926
                ' Rotation of the planet
                gamma = phi - ZahnradInternal.TeilkreisDurchmesser / ZahnradPlanet.TeilkreisDurchmesser * phi
                sin = Math.Sin(phi)
                cos = Math.Cos(phi)
                sinp = Math.Sin(gamma)
                cosp = Math.Cos(gamma)

                Dim x, y As Double

                svgWriter.WriteLine("<polyline points=""")

                Dim ppunkt As Integer
                For ppunkt = 0 To (2 * (ZahnradPlanet.nPunkte + 1) * System.Math.Abs(ZahnradPlanet.ZaehneZahl))

                    x = planetmovement * sin + (cosp * ZahnradPlanet.Punkte(ppunkt, 0) + sinp * ZahnradPlanet.Punkte(ppunkt, 1))
                    y = planetmovement * cos + (-sinp * ZahnradPlanet.Punkte(ppunkt, 0) + cosp * ZahnradPlanet.Punkte(ppunkt, 1))

                    svgWriter.WriteLine(x.ToString("N8", PointFormat) + ", " + y.ToString("N8", PointFormat))
                Next

                svgWriter.WriteLine(""" style=""stroke:red;stroke-width:0.2%;fill:none"" />")

                ' ix and iy, declared for the internal gear loop, are reused here to hold each
                ' planet's centre for its red axis circle.
                ix = planetmovement * sin
                iy = planetmovement * cos
                svgWriter.WriteLine("<circle cx=""" + ix.ToString("N8", PointFormat) + """ cy=""" + iy.ToString("N8", PointFormat) + """ r=""" + ZahnradInternal.Modul.ToString("N8", PointFormat) + """ style=""stroke:red;stroke-width:0.2%;fill:none""/>")


            Next

            ' SVG-File schliessen
            svgWriter.WriteLine("</svg>")
            svgWriter.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

            If svgWriter IsNot Nothing Then
                svgWriter.Close()
            End If
            Exit Function

        End Try

        WriteSVG = GNOERRORS

    End Function

    ''' <summary>
    ''' Clamps the planet count to 1..100, with 1 for non-numeric text, then re-runs both
    ''' interference checks with the new count. nPlaneten is an Integer, so IsNothing on it is False
    ''' and the clamp always runs.
    ''' </summary>
    Private Sub TextBoxNumberPlanets_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNumberPlanets.Leave
        ' Calculates parameters based on values of inputpanel
        If Not IsNothing(nPlaneten) Then
            If IsNumeric(TextBoxNumberPlanets.Text) Then
                If CDbl(TextBoxNumberPlanets.Text) < 1 Then
                    nPlaneten = 1 : TextBoxNumberPlanets.Text = "1"
                ElseIf CDbl(TextBoxNumberPlanets.Text) > 100 Then
                    nPlaneten = 100 : TextBoxNumberPlanets.Text = "100"
                Else
                    nPlaneten = CType(CDbl(TextBoxNumberPlanets.Text), Int32)
                End If
            Else
                nPlaneten = 1 : TextBoxNumberPlanets.Text = "1"
            End If
        End If
        ' Check interferences
        If (Math.Abs(ZahnradInternal.ZaehneZahl) + ZahnradSun.ZaehneZahl) Mod nPlaneten <> 0 Then
            Check2.Text = "Planets interfere with sun gear!"
            Check2.ForeColor = Color.Red
        Else
            Check2.Text = ""
        End If
        ' The nPlaneten = 1 test is needed because sin(3.1415926/1) is almost 0, so the comparison
        ' alone would always flag a single planet.
        If ((ZahnradPlanet.ZaehneZahl + 2 < (ZahnradPlanet.ZaehneZahl + ZahnradSun.ZaehneZahl) * Math.Sin(3.1415926 / nPlaneten)) Or nPlaneten = 1) Then
            Check3.Text = ""
        Else
            Check3.Text = "Planets interfere with each other!"
            Check3.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Accepts only ASCII letters, digits, underscore and dot. An empty name or any other character
    ''' shows a message and resets the name to Gear.dxf or Gear.svg, depending on the selected
    ''' format; spaces and path separators are therefore rejected.
    ''' </summary>
    Private Sub TextBoxFileName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxFileName.Leave
        Dim asc0 As Integer
        Dim character As String
        Dim j As Integer

        If TextBoxFileName.Text = "" Then
            MessageBox.Show("Invalid File Name " + TextBoxFileName.Text + " !")
            If RadioButton1.Checked = True Then
                TextBoxFileName.Text = "Gear.dxf"
            Else
                TextBoxFileName.Text = "Gear.svg"
            End If
        Else
            For j = 0 To (TextBoxFileName.TextLength - 1)
                character = TextBoxFileName.Text(j)
                ' Codes 65-90, 97-122 and 48-57 are A-Z, a-z and 0-9. The empty Case branches
                ' accept the character and move on to the next one.
                asc0 = Asc(character)
                Select Case True
                    Case (character = "_")
                    Case (character = ".")
                    Case (asc0 >= 65 And asc0 <= 90)
                    Case (asc0 >= 97 And asc0 <= 122)
                    Case (asc0 >= 48 And asc0 <= 57)
                    Case Else
                        MessageBox.Show("Invalid File Name " + TextBoxFileName.Text + " !")
                        If RadioButton1.Checked = True Then
                            TextBoxFileName.Text = "Gear.dxf"
                        Else
                            TextBoxFileName.Text = "Gear.svg"
                        End If
                        Exit Sub
                End Select
            Next
        End If

    End Sub

    ''' <summary>
    ''' Repaints on every resize, so Zoom and the canvas centre follow the new form size.
    ''' </summary>
    Private Sub MainWindow_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Supplies the initial directory and the folder picker's starting folder.
    ''' </summary>
    Public Function MyDocsPath() As String

        Return My.Computer.FileSystem.SpecialDirectories.MyDocuments

    End Function

    Private Sub TextBoxNumberPlanets_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNumberPlanets.TextChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.gear-designer.example")
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, and switching format replaces any typed file name
    ''' with Gear.dxf or Gear.svg.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton1.Checked = True Then
            TextBoxFileName.Text = "Gear.dxf"
        Else
            TextBoxFileName.Text = "Gear.svg"
        End If
    End Sub


End Class
