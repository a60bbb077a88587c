''' <summary>
''' Label that shows latitude then longitude as text from DmsFormat using its format pattern, and
''' copies that text to the clipboard.
''' </summary>
Class CoordDisplay
  Inherits Label
  ''' <summary>
  ''' The default pattern shows decimal degrees and a compass letter, e.g. latitude -33.5 becomes
  ''' "33.5S".
  ''' </summary>
  Const FMT_DEF As String = "<Dd><Cp>"
  Dim m_strFmt As String = FMT_DEF
  Dim m_dblLat As Double = 0
  Dim m_dblLon As Double = 0

  Sub New(ByVal strMessage As String)
    MyBase.New()
    Me.AutoSize = True
    Me.Text = strMessage
  End Sub

  Private Sub UpdateDisplay()
    Me.Text = DmsFormat(Me.m_dblLat, Me.m_strFmt, True, False) + "  " + DmsFormat(Me.m_dblLon, Me.m_strFmt, False, False)
    Me.Refresh()
  End Sub

  Public Sub ClipboardCopy()
    Clipboard.SetDataObject(Me.Text)
  End Sub


  Public Property Format() As String
    Get
      Return m_strFmt
    End Get
    Set(ByVal Value As String)
      m_strFmt = Value
      UpdateDisplay()
    End Set
  End Property

  Public Property Latitude() As Double
    Get
      Return m_dblLat
    End Get
    Set(ByVal Value As Double)
      ' The value is only stored; the text is rebuilt when Longitude or Format is set, so set
      ' Latitude first.
      m_dblLat = Value
    End Set
  End Property

  Public Property Longitude() As Double
    Get
      Return m_dblLon
    End Get
    Set(ByVal Value As Double)
      m_dblLon = Value
      UpdateDisplay()
    End Set
  End Property
End Class
