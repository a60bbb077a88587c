''' <summary>
''' A sensor built with an empty pattern shows a greeting; otherwise it shows latitude then
''' longitude, each through the pattern, two spaces apart.
''' </summary>
Public Class LocationSensorTests

  <Fact>
  Public Sub SensorShowsWelcomeTextWithoutPatternElseThePositionInThePattern()
    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    Assert.Equal("Welcome to the QuameTix location sensor", New LocationSensor("").theCoords.Text)
    Dim sensor As New LocationSensor("<Di>,<Cp>")
    Assert.Equal("0,N  0,E", sensor.theCoords.Text)
    sensor.theCoords.Latitude = -33.9
    ' The text stays as it was until Longitude is set; -33.9 then shows as 33,S.
    Assert.Equal("0,N  0,E", sensor.theCoords.Text)
    sensor.theCoords.Longitude = 18.4
    Assert.Equal("33,S  18,E", sensor.theCoords.Text)
  End Sub
End Class
