' Attaches to a running MapPoint or starts one, then runs the sensor form while map events drive
' it. Mouse movement converts the pointer to latitude and longitude for the display, a middle
' click copies the shown text, and closing MapPoint closes the form, which ends Main.
Imports MapPoint
Module DnClipPos
  ''' <summary>
  ''' The command-line text becomes the display format, and empty text keeps the default.
  ''' </summary>
  Private frmSensor As New LocationSensor(Command())
  Private WithEvents oMap As Map
  Private WithEvents oMpApp As MapPoint.Application

  <STAThread()> _
  Public Sub Main()

    Try
      ' GetObject throws when no instance is running, so a new one is started.
      oMpApp = GetObject(, "MapPoint.Application")
    Catch ex As Exception
      oMpApp = New ApplicationClass
    End Try

    ' Make sure MapPoint and the map control are visible
    ' Turn over control to the user as well.
    oMpApp.Visible = True
    oMpApp.UserControl = True

    oMap = oMpApp.ActiveMap

    System.Windows.Forms.Application.Run(frmSensor)

  End Sub

  Private Sub OnClick(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Integer, ByVal Y As Integer, ByRef Cancel As Boolean) Handles oMap.BeforeClick
    Select Case Button
      Case 4 '#4 is middle mouse button
        frmSensor.theCoords.ClipboardCopy()
    End Select
  End Sub

  Private Sub OnMouseMove(ByVal Button As Integer, ByVal Shift As Integer, ByVal X As Integer, ByVal Y As Integer) Handles oMap.MouseMove
    Dim dblLat As Double
    Dim dblLon As Double
    CalcPos(oMap, oMap.XYToLocation(X, Y), dblLat, dblLon)
    frmSensor.theCoords.Latitude = dblLat
    frmSensor.theCoords.Longitude = dblLon
  End Sub

  Public Sub oMpApp_BeforeClose(ByRef Cancel As Boolean) Handles oMpApp.BeforeClose
    oMap = Nothing
    oMpApp = Nothing
    frmSensor.Close()
  End Sub
End Module
