''' <summary>
''' Runs the program's own Main once, on a thread of its own, with the map application's stand-in,
''' and drives the stand-in's map window as the mouse would.
''' </summary>
Public Class ProgramRun
  Public ReadOnly MainThread As New Thread(AddressOf DnClipPos.Main)
  Friend Sensor As LocationSensor
  Public MapWindow As Form

  Public Sub New()
    MainThread.CurrentCulture = CultureInfo.InvariantCulture
    MainThread.SetApartmentState(ApartmentState.STA)
    MainThread.IsBackground = True
    MainThread.Start()
    Dim deadline As Date = Now.AddSeconds(30)
    Do While Sensor Is Nothing OrElse Not Sensor.IsHandleCreated OrElse MapWindow Is Nothing
      If Now > deadline Then Throw New TimeoutException("Main showed no Location Sensor")
      Thread.Sleep(100)
      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
        If TypeOf f Is LocationSensor Then Sensor = f Else MapWindow = f
      Next
    Loop
  End Sub

  Public Sub OnUi(ByVal action As Action)
    Sensor.Invoke(action)
  End Sub

  ''' <summary>Raises a mouse event on the map window as a real mouse would, on its thread.</summary>
  Public Sub Mouse(ByVal strEvent As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
    OnUi(Sub() GetType(Control).GetMethod(strEvent, BindingFlags.NonPublic Or BindingFlags.Instance) _
           .Invoke(MapWindow, New Object() {New MouseEventArgs(button, 1, x, y, 0)}))
  End Sub
End Class

''' <summary>Runs the jobs in the order of their names, so that the map closes last.</summary>
Public Class ByMethodName
  Implements ITestCaseOrderer
  Public Function OrderTestCases(Of T As ITestCase)(ByVal testCases As IEnumerable(Of T)) As IEnumerable(Of T) Implements ITestCaseOrderer.OrderTestCases
    Return testCases.OrderBy(Function(c) c.TestMethod.Method.Name)
  End Function
End Class

<TestCaseOrderer("ByMethodName", "Tests")>
Public Class JobTests
  Implements IClassFixture(Of ProgramRun)
  Private ReadOnly run As ProgramRun

  Public Sub New(ByVal run As ProgramRun)
    Me.run = run
  End Sub

  <Fact>
  Public Sub Job1_StartShowsSensorOnTopBesideTheMapWithTheCommandLineAsPattern()
    run.OnUi(Sub()
               Assert.True(run.MapWindow.Visible)
               Assert.True(run.Sensor.Visible)
               Assert.True(run.Sensor.TopMost)
               Assert.Equal("Location Sensor", run.Sensor.Text)
               Assert.Equal(Command(), run.Sensor.theCoords.Format)
             End Sub)
  End Sub

  <Fact>
  Public Sub Job2_MouseMoveShowsThatPointsPosition()
    Dim strShown As String = Nothing
    run.OnUi(Sub() run.Sensor.theCoords.Format = "<Dd><Cp>")
    ' The stand-in's 720 x 360 client area spreads the globe at two pixels a degree.
    run.Mouse("OnMouseMove", MouseButtons.None, 100, 300)
    run.OnUi(Sub() strShown = run.Sensor.theCoords.Text)
    Assert.Equal("60.0S  130.0W", strShown)
  End Sub

  <Fact>
  Public Sub Job3_MiddleClickCopiesTheTextShownAndOtherButtonsDoNot()
    Dim strClip As String = Nothing
    Dim strShown As String = Nothing
    run.Mouse("OnMouseMove", MouseButtons.None, 540, 90)
    run.OnUi(Sub() Clipboard.SetText("before"))
    run.Mouse("OnMouseDown", MouseButtons.Left, 540, 90)
    run.OnUi(Sub() strClip = Clipboard.GetText())
    Assert.Equal("before", strClip)
    run.Mouse("OnMouseDown", MouseButtons.Middle, 540, 90)
    run.OnUi(Sub()
               strClip = Clipboard.GetText()
               strShown = run.Sensor.theCoords.Text
             End Sub)
    Assert.Equal(strShown, strClip)
    Assert.NotEqual("before", strClip)
  End Sub

  <Fact>
  Public Sub Job4_ClosingTheMapClosesTheSensorAndEndsMain()
    run.Sensor.BeginInvoke(New Action(AddressOf run.MapWindow.Close))
    Assert.True(run.MainThread.Join(TimeSpan.FromSeconds(30)))
    Assert.True(run.Sensor.IsDisposed)
  End Sub
End Class
