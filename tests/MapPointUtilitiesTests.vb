''' <summary>
''' Checks DmsFormat's tokens, overrides, widths, compass names and bracket escapes, and checks
''' CalcPos's pixel-to-position conversion. The thread culture is set to invariant, except where
''' de-DE is set on purpose.
''' </summary>
Public Class MapPointUtilitiesTests

  Private Shared Function Dms(ByVal dblVal As Double, ByVal strPattern As String, Optional ByVal blnIsLatitude As Boolean = True, Optional ByVal blnForceDp As Boolean = False) As String
    Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    Return DmsFormat(dblVal, strPattern, blnIsLatitude, blnForceDp)
  End Function

  <Fact>
  Public Sub Job5_DefaultPatternShowsDecimalDegreesAndCompassLetter()
    Assert.Equal("47.5N", Dms(47.5, "<Dd><Cp>"))
  End Sub

  <Fact>
  Public Sub TokensUseTheirDefaultFormatsIgnoreCaseAndUnknownOnesPrint9999()
    ' 12 + 65/128 degrees is 12 degrees 30.46875 minutes, or 30 minutes 28.125 seconds, all exact.
    Assert.Equal("12|12.50781|30|30.469|28|28.1", Dms(12.5078125, "<Di>|<Dd>|<Mi>|<Md>|<Si>|<Sd>"))
    Assert.Equal("12.7525", Dms(12.7525, "<dd>"))
    ' An unknown token such as <Xx> prints 99.99, not the value.
    Assert.Equal("99.99", Dms(12.7525, "<Xx>"))
  End Sub

  <Fact>
  Public Sub CompassPointFollowsSignAndAxisAndNeedsFourNames()
    Assert.Equal("N S E W", Dms(1, "<Cp>") & " " & Dms(-1, "<Cp>") & " " & Dms(1, "<Cp>", False) & " " & Dms(-1, "<Cp>", False))
    ' The four names go West, East, South, North, so a negative latitude picks the third.
    Assert.Equal("South", Dms(-1, "<Cp=West|East|South|North>"))
    ' With fewer than four names, the token prints nothing.
    Assert.Equal("", Dms(-1, "<Cp=W|E>"))
  End Sub

  <Fact>
  Public Sub FormatOverrideAppliesAndAnEmptyOneFallsBack()
    Assert.Equal("12.75", Dms(12.7525, "<Dd=0.00>"))
    Assert.Equal("12.7525", Dms(12.7525, "<Dd=>"))
  End Sub

  <Fact>
  Public Sub WidthRightAlignsWhenPositiveLeftAlignsWhenNegativeAndCuts()
    Assert.Equal("[   12][12   ]", Dms(12.7525, "[<Di=:5>][<Di=:-5>]"))
    ' Width also cuts: 12.7525 to width 3 keeps the last three characters, 525, when positive, and
    ' the first three, 12., when negative.
    Assert.Equal("525|12.", Dms(12.7525, "<Dd=:3>|<Dd=:-3>"))
    Assert.Equal("  12.8", Dms(12.7525, "<Dd=0.0:6>"))
  End Sub

  <Fact>
  Public Sub BracketsAndTextOutsideThemAreCopied()
    Assert.Equal("<x> <> <a>", Dms(1, "<Lt>x<Gt> <> <a>"))
    Assert.Equal("deg 12 <Di", Dms(12.7525, "deg <Di> <Di"))
  End Sub

  <Fact>
  Public Sub ForceDpTurnsCommaIntoPoint()
    Dim ci As CultureInfo = CultureInfo.GetCultureInfo("de-DE")
    Thread.CurrentThread.CurrentCulture = ci
    Assert.Equal("12,5", DmsFormat(12.5, "<Dd>", True, False))
    ' Under de-DE the default format gives a comma; blnForceDp True turns it into a point.
    Assert.Equal("12.5", DmsFormat(12.5, "<Dd>", True, True))
  End Sub

  <Fact>
  Public Sub Job6_CalcPosGivesBackThePositionOfMapPixelsInEveryHemisphere()
    Dim oMap As MapPoint.Map = New MapPoint.ApplicationClass().ActiveMap
    Dim dblLat As Double
    Dim dblLon As Double
    ' X, Y, then the latitude and longitude of that pixel in the stand-in's 720 x 360 window.
    For Each p As Double() In {New Double() {540, 90, 45, 90}, New Double() {100, 300, -60, -130},
                               New Double() {200, 30, 75, -80}, New Double() {700, 340, -80, 170}}
      ' At two pixels a degree across the 720 x 360 window, pixel (540, 90) is 540/2 - 180 = 90
      ' east and 90 - 90/2 = 45 north, which CalcPos must return.
      CalcPos(oMap, oMap.XYToLocation(p(0), p(1)), dblLat, dblLon)
      Assert.Equal(p(2), dblLat, 6)
      Assert.Equal(p(3), dblLon, 6)
    Next
  End Sub
End Class
