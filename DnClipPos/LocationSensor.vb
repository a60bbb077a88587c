' Builds a topmost form holding one CoordDisplay, sized to its welcome text, with an optional
' custom format.
Imports System.Windows.Forms
Partial Class LocationSensor
  Inherits Form

  Sub New(ByVal strFmt As String)
    MyBase.New()
    theCoords = New CoordDisplay("Welcome to the QuameTix location sensor")
    Me.Controls.Add(theCoords)
    Me.TopMost = True
    Me.Text = "Location Sensor"
    Me.ClientSize = theCoords.Size
    If strFmt <> "" Then theCoords.Format = strFmt
  End Sub
End Class
