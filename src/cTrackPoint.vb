''' <summary>
''' Holds one GPS track sample: date and time text, a UTM position, a WGS84 position, heading,
''' receiver status, satellite count, HDOP and speed in two units. Values enter only through the
''' full constructor and leave only through the ByRef GetData methods, because the fields are
''' private and nothing changes them afterwards.
''' </summary>
Public Class cTrackPoint
    Private m_Date As String = ""
    Private m_Time As String = ""
    Private m_UTM_Easting As Double = 0
    Private m_UTM_Northing As Double = 0
    Private m_UTM_Elevation As Double = 0
    Private m_WGS84_Latitude As Double = 0
    Private m_WGS84_Longitude As Double = 0
    Private m_WGS84_EllipsoidalHeight As Double = 0
    Private m_Heading As Double = 0
    ''' <summary>
    ''' Status defaults to -1, while every other numeric field defaults to 0, so a point made with
    ''' the empty constructor reports status -1.
    ''' </summary>
    Private m_GPS_Status As Integer = -1
    Private m_GPS_Sats As Integer = 0
    Private m_GPS_HDOP As Double = 0

    ''' <summary>
    ''' Both speeds are kept exactly as passed, and nothing converts one into the other, so they
    ''' agree only if the caller supplied matching values.
    ''' </summary>
    Private m_GPS_Speed_Knots As Double = 0
    Private m_GPS_Speed_KmH As Double = 0


    ''' <summary>
    ''' Leaves every field at its default: empty date and time, zero coordinates and speeds, and
    ''' status -1.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Date and time are stored as given, with no parsing. The parameter order matches GetData, so
    ''' a point can be copied by passing GetData's outputs back in here.
    ''' </summary>
    Public Sub New(ByVal Fecha As String, ByVal Hora As String, ByVal UTM_Easting As Double, ByVal UTM_Northing As Double, ByVal UTM_Elevation As Double, ByVal WGS84_Latitude As Double, ByVal WGS84_Longitude As Double, ByVal WGS84_EllipsoidalHeight As Double, ByVal Heading As Double, ByVal GPS_Status As Integer, ByVal GPS_Sats As Integer, ByVal GPS_Hdop As Double, ByVal GPS_Speed_Knots As Double, ByVal GPS_Speed_KmH As Double)
        Me.m_Date = Fecha
        Me.m_Time = Hora


        Me.m_UTM_Easting = UTM_Easting
        Me.m_UTM_Northing = UTM_Northing
        Me.m_UTM_Elevation = UTM_Elevation


        Me.m_WGS84_Latitude = WGS84_Latitude
        Me.m_WGS84_Longitude = WGS84_Longitude
        Me.m_WGS84_EllipsoidalHeight = WGS84_EllipsoidalHeight

        Me.m_Heading = Heading
        Me.m_GPS_Status = GPS_Status
        Me.m_GPS_Sats = GPS_Sats
        Me.m_GPS_HDOP = GPS_Hdop

        Me.m_GPS_Speed_Knots = GPS_Speed_Knots
        Me.m_GPS_Speed_KmH = GPS_Speed_KmH

    End Sub

    ''' <summary>
    ''' Overwrites each ByRef argument with the stored value, so the caller's variables receive the
    ''' results.
    ''' </summary>
    Public Sub GetData(ByRef Fecha As String, _
             ByRef Hora As String, _
             ByRef UTM_Easting As Double, _
             ByRef UTM_Northing As Double, _
             ByRef UTM_Elevation As Double, _
             ByRef WGS84_Latitude As Double, _
             ByRef WGS84_Longitude As Double, _
             ByRef WGS84_EllipsoidalHeight As Double, _
             ByRef Heading As Double, _
             ByRef GPS_Status As Integer, _
             ByRef GPS_Sats As Integer, _
             ByRef GPS_Hdop As Double, _
             ByRef GPS_Speed_Knots As Double, _
             ByRef GPS_Speed_KmH As Double)

        Fecha = Me.m_Date
        Hora = Me.m_Time

        UTM_Easting = Me.m_UTM_Easting
        UTM_Northing = Me.m_UTM_Northing
        UTM_Elevation = Me.m_UTM_Elevation

        WGS84_Latitude = Me.m_WGS84_Latitude
        WGS84_Longitude = Me.m_WGS84_Longitude
        WGS84_EllipsoidalHeight = Me.m_WGS84_EllipsoidalHeight

        Heading = Me.m_Heading
        GPS_Status = Me.m_GPS_Status
        GPS_Sats = Me.m_GPS_Sats
        GPS_Hdop = Me.m_GPS_HDOP

        GPS_Speed_Knots = Me.m_GPS_Speed_Knots
        GPS_Speed_KmH = Me.m_GPS_Speed_KmH

    End Sub
    ''' <summary>
    ''' Returns only the UTM triple, for callers that need no other fields.
    ''' </summary>
    Public Sub GetData_UTM(ByRef UTM_Easting As Double, ByRef UTM_Northing As Double, ByRef UTM_Elevation As Double)

        UTM_Easting = Me.m_UTM_Easting
        UTM_Northing = Me.m_UTM_Northing
        UTM_Elevation = Me.m_UTM_Elevation

    End Sub
    Public Sub GetData_WGS84(ByRef WGS84_Latitude As Double, ByRef WGS84_Longitude As Double, ByRef WGS84_EllipsoidalHeight As Double)

        WGS84_Latitude = Me.m_WGS84_Latitude
        WGS84_Longitude = Me.m_WGS84_Longitude
        WGS84_EllipsoidalHeight = Me.m_WGS84_EllipsoidalHeight

    End Sub

    ''' <summary>
    ''' V_nudos receives the knots value and V_KmH receives the km/h value.
    ''' </summary>
    Public Sub GetData_Velocidades(ByRef V_nudos As Double, ByRef V_KmH As Double)

        V_nudos = Me.m_GPS_Speed_Knots
        V_KmH = Me.m_GPS_Speed_KmH

    End Sub

End Class
