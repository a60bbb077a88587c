Imports MapPoint
Imports Microsoft.VisualBasic.Strings

Partial Module MapPointUtilities

    ''' <summary>
    ''' Filled on the first CalcPos call from that map and reused for every later call.
    ''' </summary>
    Private pSphere As Double
    Private p90Lat As Double
    Private locNP As Location
    Private locP90W As Location

    ''' <summary>
    ''' Keys are Cp, Di, Dd, Mi, Md, Si and Sd. The numbers are made absolute, so the sign survives
    ''' only in Cp.
    ''' </summary>
    Private Sub SetupCollections(ByVal dblVal As Double, ByVal colValues As Collection, _
                           ByVal colFormats As Collection, ByVal blnIsLatitude As Boolean)
        Dim dblTmp As Double
        Dim intTmp As Integer = 1

        ' Cp indexes "W|E|S|N": 0 is west, 1 east, 2 south, 3 north.
        If dblVal < 0 Then
            intTmp = CInt(IIf(blnIsLatitude, 2, 0))
            dblVal = -dblVal
        Else
            intTmp = CInt(IIf(blnIsLatitude, 3, 1))
        End If

        colValues.Add(intTmp, "Cp")
        colFormats.Add("W|E|S|N", "Cp")

        ' For example, 12.7525 gives Di 12, Md 45.15, Mi 45, Sd 9.0 and Si 9.
        intTmp = CInt(Int(dblVal))
        colValues.Add(intTmp, "Di")
        colFormats.Add("##0", "Di")

        colValues.Add(dblVal, "Dd")
        colFormats.Add("##0.0####", "Dd")

        'convert decimal degress to min,sec decimal 
        'Note that Seconds INterval is off in Minutes i.e. after Min is trunc.
        dblTmp = (dblVal - intTmp) * 60
        intTmp = CInt(Int(dblTmp))
        colValues.Add(intTmp, "Mi")
        colFormats.Add("#0", "Mi")

        colValues.Add(dblTmp, "Md")
        colFormats.Add("#0.0##", "Md")

        'Note that Seconds INterval is off in decimal Minutes,  Kludgy
        dblTmp = (dblTmp - intTmp) * 60
        intTmp = CInt(Int(dblTmp))
        colValues.Add(intTmp, "Si")
        colFormats.Add("#0", "Si")

        colValues.Add(dblTmp, "Sd")
        colFormats.Add("#0.0", "Sd")
    End Sub


    ''' <summary>
    ''' Text outside angle brackets is copied through. &lt;Xx&gt; inserts a token with its default
    ''' format, &lt;Xx=fmt&gt; overrides the format, a ":n" suffix pads to width n, and &lt;Lt&gt;
    ''' and &lt;Gt&gt; give literal brackets.
    ''' </summary>
    Public Function DmsFormat(ByVal dblVal As Double, ByVal strPattern As String, _
        ByVal blnIsLatitude As Boolean, ByVal blnForceDp As Boolean) As String

        Dim colValues As New Collection
        Dim colFormats As New Collection
        Dim n As Integer
        Dim strRet As String = ""

        SetupCollections(dblVal, colValues, colFormats, blnIsLatitude)

        Dim i As Integer
        Dim j As Integer
        Dim b As Integer
        n = Len(strPattern)
        i = 1
        Do While i <= n 'Now loop
            b = InStr(i, strPattern, "<")
            j = IIf(b = 0, 0, InStr(b + 1, strPattern, ">"))
            If b = 0 Or j = 0 Then 'if no pair of brackets now pass the rest throuh
                strRet = strRet + Mid(strPattern, i)
                i = n + 1
                Exit Do
            Else
                'all right got a potential test to do
                strRet = strRet + Mid(strPattern, i, b - i)
                ' Brackets holding at most one character, such as "<>", are copied as plain text.
                If j - b < 3 Then 'Allow <>
                    strRet = strRet + Mid(strPattern, b, j - b + 1)
                    i = j + 1
                Else
                    'We have <X.XXXX>
                    Dim strWhat As String
                    Dim strVal As Object
                    Dim strAss() As String
                    Dim strFormat As String

                    ' The token name is always the two characters after "<".
                    strWhat = Mid(strPattern, b + 1, 2)
                    'Look for the option "=" which connects a string not
                    'to be displayed with an applied format. Mainly used for compass point
                    'formatting. "<Cp='North':'South':'East':'West'>"
                    If Mid(strPattern, b + 3, 1) = "=" Then
                        ' Everything between "=" and ">" becomes the format, including any ":n"
                        ' suffix.
                        strFormat = Mid(strPattern, b + 4, j - b - 4)
                    Else
                        strFormat = strLookUp(colFormats, strWhat, "")
                    End If
                    Dim intShft As Integer = 0 'look for a Shft value like "<Cp:5>"
                    strAss = Split(strFormat, ":")
                    ' Only the first two ":" parts are used. Val reads the leading number of the
                    ' second part.
                    If UBound(strAss) > 0 Then
                        strFormat = strAss(0)
                        intShft = Val(strAss(1))
                    End If
                    strVal = ""
                    Select Case UCase(strWhat)
                        Case "CP"
                            strAss = Split(strFormat, "|")
                            ' Names need exactly four parts in W|E|S|N order. Otherwise Cp prints
                            ' nothing.
                            If UBound(strAss) = 3 Then
                                strVal = strAss(dblLookUp(colValues, "Cp", 0))
                            End If
                        Case "LT"
                            strVal = "<"
                        Case "GT"
                            strVal = ">"
                        Case Else
                            ' An empty override such as "<Dd=>" falls back to the default format.
                            If strFormat = "" Then strFormat = strLookUp(colFormats, strWhat, "")
                            strVal = Format(dblLookUp(colValues, strWhat, 99.99), strFormat)
                            'Replace "," with "." for viewing text map display of numbers
                            If blnForceDp Then strVal = Replace(strVal, ",", ".")
                    End Select
                    ' Positive n right-aligns and negative n left-aligns, e.g. "12.5" with 5 gives
                    ' " 12.5". Longer values are cut to n characters.
                    If intShft Then
                        strVal = IIf(intShft > 0, Right(Space(Math.Abs(intShft)) & strVal, Math.Abs(intShft)), Left(strVal & Space(Math.Abs(intShft)), Math.Abs(intShft)))
                    End If
                    strRet = strRet & strVal
                    i = j + 1 'on to rest of a long string
                End If
            End If
        Loop
        Return strRet
    End Function

    ''' <summary>
    ''' Uses only map distances. Latitude comes from the distance to the north pole, and longitude
    ''' comes from the spherical law of cosines along the point's own latitude.
    ''' </summary>
    Public Sub CalcPos(ByVal objMap As Map, ByVal locX As Location, ByRef dblLat As Double, ByRef dblLon As Double)
        'Some situations can have extreme error.  Only the most accurate way is used
        'which works fine so far, but maybe it could be enhanced by adding below lat(y) 85
        'a new calculation using bearing and distance from lat 85 degrees.
        'Return lat and lon in degrees

        Dim dblDist As Double
        Dim dblAng As Double

        If locNP Is Nothing Then
            'Calculate constants needed for the first time only
            locNP = objMap.GetLocation(90, 0, 0)
            locP90W = objMap.GetLocation(0, -90, 0)
            pSphere = objMap.Distance(locNP, objMap.GetLocation(-90, 0, 0))
            p90Lat = pSphere / 2
        End If

        ' A distance of half of pSphere gives 0, and a quarter gives 45.
        dblLat = 90 - 180 * objMap.Distance(locNP, locX) / pSphere
        dblDist = objMap.Distance(objMap.GetLocation(dblLat, 0, 0), locX)
        dblAng = (dblLat / 180) * Math.PI
        ' Acos gives 0 to 180, so the sign is decided separately.
        dblLon = 180 * (Math.Acos(((Math.Cos(dblDist * 2 * Math.PI / (2 * pSphere))) - (Math.Sin(dblAng) * Math.Sin(dblAng))) / (Math.Cos(dblAng) * Math.Cos(dblAng)))) / Math.PI
        ' Lying within a quarter circle of (0, -90) means the point is in the western hemisphere.
        If objMap.Distance(locP90W, locX) < p90Lat Then dblLon = -dblLon
    End Sub

End Module
