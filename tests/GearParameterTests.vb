''' <summary>
''' The input panel: each value typed into its box and the box left as a user leaves it.
''' </summary>
Public Class GearParameterTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates the class anew for each test, so every test starts from a fresh window and its
    ''' default values.
    ''' </summary>
    Private ReadOnly window As New WindowsApplication1.MainWindow()

    Public Sub New()
        ' Once shown, the window has run Load and its boxes can take focus, which Enter needs to
        ' leave a box.
        window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    <Fact>
    Public Sub ModuleIsClampedAndFallsBackToOne()
        ' The module is held between 0.01 and 10, and text that isn't a number becomes 1.0.
        Assert.Equal("0.01", Enter(window, window.TextBoxModule, "0"))
        Assert.Equal("10.0", Enter(window, window.TextBoxModule, "11"))
        Assert.Equal("1.0", Enter(window, window.TextBoxModule, "x"))
        Assert.Equal("2.5", Enter(window, window.TextBoxModule, "2.5"))
    End Sub

    <Fact>
    Public Sub SegmentsAreClampedAndFallBackToHundred()
        ' Segments run from 1 to 100, and unreadable text gives 100.
        Assert.Equal("1", Enter(window, window.TextBoxGearPoints, "0"))
        Assert.Equal("100", Enter(window, window.TextBoxGearPoints, "101"))
        Assert.Equal("100", Enter(window, window.TextBoxGearPoints, "x"))
    End Sub

    ''' <summary>
    ''' On 50/34 with planets 8: 5 planets don't divide 84 teeth evenly, 14 planets are too many
    ''' for their tips, 6 clear both checks.
    ''' </summary>
    <Fact>
    Public Sub PlanetCountIsClampedAndChecked()
        Assert.Equal("1", Enter(window, window.TextBoxNumberPlanets, "0"))
        Assert.Equal("100", Enter(window, window.TextBoxNumberPlanets, "101"))
        Assert.Equal("1", Enter(window, window.TextBoxNumberPlanets, "x"))

        ' Ring and sun have 50 + 34 = 84 teeth, and 84 / 5 isn't whole.
        Enter(window, window.TextBoxNumberPlanets, "5")
        Assert.Equal("Planets interfere with sun gear!", window.Check2.Text)
        Assert.Equal(Color.Red, window.Check2.ForeColor)
        Assert.Equal("", window.Check3.Text)
        ' 84 / 14 = 6 passes Check2, but neighbouring planet centres on a 21-module circle are
        ' only 2·21·sin(π/14) ≈ 9.3 modules apart, less than the 10-module tip diameter.
        Enter(window, window.TextBoxNumberPlanets, "14")
        Assert.Equal("", window.Check2.Text)
        Assert.Equal("Planets interfere with each other!", window.Check3.Text)
        Enter(window, window.TextBoxNumberPlanets, "6")
        Assert.Equal("", window.Check2.Text)
        Assert.Equal("", window.Check3.Text)
    End Sub

    <Fact>
    Public Sub RingTeethAreClampedAndDeriveTheSun()
        Assert.Equal("34", window.TextBoxSunGearTeeth.Text)
        ' The sun follows |ring| - 2·planet, so 200 - 16 = 184.
        Assert.Equal("-200", Enter(window, window.TextBoxInternalGearTeeth, "-300"))
        Assert.Equal("184", window.TextBoxSunGearTeeth.Text)
        Enter(window, window.TextBoxInternalGearTeeth, "-60")
        Assert.Equal("44", window.TextBoxSunGearTeeth.Text)
        ' The 60 + 44 = 104 teeth don't divide evenly among six planets.
        Assert.Equal("Planets interfere with sun gear!", window.Check2.Text)
        Enter(window, window.TextBoxInternalGearTeeth, "-16")
        ' A 16-tooth ring can't hold 8-tooth planets and a sun, so the planets drop to 6, which
        ' leaves the least sun of 4.
        Assert.Equal("6", window.TextBoxPlanetGearTeeth.Text)
        Assert.Equal("4", window.TextBoxSunGearTeeth.Text)
        window.Refresh()
        ' Rings below 10 = 4 + 2·3 teeth are raised to 10, and unreadable text then keeps -10.
        Assert.Equal("-10", Enter(window, window.TextBoxInternalGearTeeth, "-5"))
        Assert.Equal("3", window.TextBoxPlanetGearTeeth.Text)
        Assert.Equal("4", window.TextBoxSunGearTeeth.Text)
        Assert.Equal("-10", Enter(window, window.TextBoxInternalGearTeeth, "x"))
    End Sub

    <Fact>
    Public Sub PlanetTeethAreClampedToTheRingAndDeriveTheSun()
        ' Planets are capped at (50 - 4) / 2 = 23 so the sun keeps 4 teeth.
        Assert.Equal("23", Enter(window, window.TextBoxPlanetGearTeeth, "200"))
        Assert.Equal("4", window.TextBoxSunGearTeeth.Text)
        ' Planets have at least 3 teeth; unreadable text falls back to 10, which leaves a 30-tooth
        ' sun.
        Assert.Equal("3", Enter(window, window.TextBoxPlanetGearTeeth, "1"))
        Assert.Equal("44", window.TextBoxSunGearTeeth.Text)
        Assert.Equal("10", Enter(window, window.TextBoxPlanetGearTeeth, "x"))
        Assert.Equal("30", window.TextBoxSunGearTeeth.Text)
    End Sub

End Class
