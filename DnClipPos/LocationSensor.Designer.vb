Partial Class LocationSensor
  Public theCoords As CoordDisplay
End Class
