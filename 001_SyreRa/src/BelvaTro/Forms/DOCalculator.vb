' Converts dissolved oxygen between percent saturation and mg/L. It multiplies a cubic temperature
' factor by a quadratic altitude factor, both rounded to two decimals. The instance holds an
' altitude and a column mapping, and CalculateDOmg or CalculateDOpc fills one mapped column of
' each row from the other two. Columns and Altitude must be set before either is called.
Namespace BelvaTro.Forms
    Public Class DOCalculator

        ''' <summary>
        ''' Cached factor, updated only through the Altitude setter; its start value 1.0 matches the
        ''' altitude default 0.
        ''' </summary>
        Private _altitudeFactor As Single = 1.0
        Private _altitude As Single = 0

        Public Columns As ColumnsForCalculation = New ColumnsForCalculation()

        Public ReadOnly Property AltitudeFactor() As Single
            Get
                Return _altitudeFactor
            End Get
        End Property

        Public Property Altitude() As Single
            Get
                Return _altitude
            End Get
            Set(ByVal value As Single)
                Me._altitude = value
                Me._altitudeFactor = GetAltitudeFactor(_altitude)
            End Set
        End Property

        Public Shared Function GetAltitudeFactor(ByVal altitude As Single) As Single

            ' For altitude 1000: 1 - 0.118 + 0.00505 = 0.88705.
            Return 1 - (0.000118 * altitude) + (0.00000000505 * altitude * altitude)

        End Function

        Public Shared Function TemperatureFactor(ByVal Temp As Single) As Double

            ' For Temp 20: 14.6 - 8.054 + 3.1596 - 0.61776 = 9.08784.
            Return (14.6 - (0.4027 * Temp) + (0.007899 * Temp * Temp) - (0.00007722 * Temp * Temp * Temp))
        End Function

        ''' <summary>
        ''' DOmg(0, 20, 100) = 9.08784 * 1 * 1, rounded to 9.09.
        ''' </summary>
        Public Shared Function DOmg(ByVal Altitude As Single, ByVal Temp As Single, ByVal DOpc As Single) As Double

            'DO(mg/L) = TempFactor / 100 * p * AltitudeFactor
            'TempFactor = (14.6 - (0.4027 * Temp) + (0.007899 * Temp * Temp) - (0.00007722 * Temp * Temp * Temp))

            Return Math.Round(TemperatureFactor(Temp) * (DOpc / 100) * GetAltitudeFactor(Altitude), 2)
        End Function

        Public Shared Function DOpc(ByVal Altitude As Single, ByVal Temp As Single, ByVal DOmg As Single) As Double

            ' Inverse of DOmg; DOpc(0, 20, 9.09) = 909 / 9.08784, rounded to 100.02. The separate
            ' rounding means the two functions do not round-trip exactly.
            Return Math.Round(DOmg * 100 / (TemperatureFactor(Temp) * GetAltitudeFactor(Altitude)), 2)
        End Function

        Public Sub CalculateDOmg(ByVal dt As DataTable)
            ' Rows missing either input are left with their current value; the others are
            ' overwritten. The cell values are converted implicitly to Single for the call.
            For Each dr As DataRow In dt.Rows
                If dr.IsNull(Columns.Temp) OrElse dr.IsNull(Columns.DOpc) Then
                    'we don't have values to calculate with
                Else

                    ' The factor is recomputed from Me.Altitude on every row.
                    dr(Columns.DOmg) = DOmg(Me.Altitude, dr(Columns.Temp), dr(Columns.DOpc))

                End If
            Next
        End Sub

        Public Sub CalculateDOpc(ByVal dt As DataTable)
            For Each dr As DataRow In dt.Rows
                If dr.IsNull(Columns.Temp) OrElse dr.IsNull(Columns.DOmg) Then
                    'we don't have values to calculate with
                Else

                    dr(Columns.DOpc) = DOpc(Me.Altitude, dr(Columns.Temp), dr(Columns.DOmg))

                End If
            Next
        End Sub

        ''' <summary>
        ''' Maps the three roles to columns of the table being processed; each starts as Nothing
        ''' until the caller assigns it.
        ''' </summary>
        Public Class ColumnsForCalculation

            Public DOpc As DataColumn = Nothing
            Public DOmg As DataColumn = Nothing
            Public Temp As DataColumn = Nothing

        End Class

    End Class
End Namespace
