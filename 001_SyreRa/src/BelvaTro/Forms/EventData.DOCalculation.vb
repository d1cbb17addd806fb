' Sets up and runs dissolved-oxygen calculations for the EventData form's profile data.
' setupDOAltitude gives the shared DOCalc object an altitude from the form fields and shows the
' factor DOCalc derives from it. setupDOColumns finds the temperature, DO mg/L and DO percent
' columns of a table by looking up each cas_rn in rt_analyte and checking the column's unit. It
' shows the profile toolbar only when all three columns are found. A calculate click then hands
' _ProfileTable to the same DOCalc object those two methods set up.
#Region " Imports "

Imports SyreRa.Common
Imports SyreRa.Common.UI.Windows
Imports SyreRa.Common.UI.Dialog
Imports SyreRa.Common.IO
Imports SyreRa.Common.Data
Imports SyreRa.BelvaTro.Reports
Imports System.Windows.Forms

#End Region

Namespace BelvaTro.Forms
    Partial Public Class EventData
        Inherits System.Windows.Forms.Form

#Region " Declarations "

#Region " Enumerations "

        ''' <summary>
        ''' Names which of two axes a series is drawn against.
        ''' </summary>
        Private Enum WhichAxis
            Top
            Bottom
        End Enum

#End Region

#Region " Structures "

        ''' <summary>
        ''' Pairs a chart byte array with a Hashtable of series arguments. The Serializable
        ''' attribute lets the structure pass through .NET serialization.
        ''' </summary>
        <Serializable()> _
        Private Structure seriesControl
            Public seriesChartBytes() As Byte
            Public seriesArgs As Hashtable
        End Structure

        <Serializable()> _
        Private Structure seriesControlArgs
            Public seriesName As String
            Public seriesAxis As WhichAxis
            Public seriesValue As Infragistics.Win.ValueListItem
            Public seriesData As String
        End Structure

#End Region

#End Region

#Region " Properties "
#End Region

#Region " Methods "

#Region " Data "

        ''' <summary>
        ''' d stays at its default of 0 when the altitude field holds DBNull, and is set to 0 when
        ''' the cast throws. In both cases DOCalc.Altitude becomes 0.
        ''' </summary>
        Private Sub setupDOAltitude()
            Dim d As Single
            Try
                Dim hasValue As Boolean = Not numAltitude.Value Is DBNull.Value
                If hasValue Then
                    Single.TryParse(CStr(numAltitude.Value), d)
                End If
            Catch
                d = 0.0F
            End Try
            DOCalc.Altitude = d

            ' A lake height, when one is entered, replaces the altitude stored above. When the
            ' lake height is DBNull, the altitude value stands.
            Try
                Dim hasValue As Boolean = Not numLakeHeight.Value Is DBNull.Value
                If hasValue Then
                    Single.TryParse(CStr(numLakeHeight.Value), d)
                    DOCalc.Altitude = d
                End If
            Catch
            End Try
            ' Shows the factor with two decimals; for example, 0.9 displays as 0.90 and 1 as 1.00.
            Dim txtTool As Infragistics.Win.UltraWinToolbars.TextBoxTool
            txtTool = CType(toolbarManagerProfile.Tools("Altitude.Factor"), Infragistics.Win.UltraWinToolbars.TextBoxTool)
            txtTool.Text = String.Format("{0:#0.00}", DOCalc.AltitudeFactor)
        End Sub

        ''' <summary>
        ''' Finds the cas_rn for an analyte type, falling back to a cas_rn prefix match in any case;
        ''' returns Nothing when both lookups miss.
        ''' </summary>
        Private Function userCasRn(ByVal analyte_type As Integer, ByVal analyte_likeness As String) As String
            Dim query1 As String = "SELECT a.cas_rn FROM rt_analyte a "
            Dim whereClause As String = String.Format("WHERE (a.analyte_type = {0})", analyte_type.ToString)
            Dim obj As Object = _Connection.ExecuteScalar(query1 + whereClause)
            If obj Is Nothing OrElse obj Is DBNull.Value Then
                ' Doubling single quotes keeps the prefix a valid SQL literal; for example, "DOmg"
                ' gives WHERE UPPER(a.cas_rn) LIKE 'DOMG%'.
                whereClause = String.Format("WHERE UPPER(a.cas_rn) LIKE '{0}%'", analyte_likeness.ToUpper.Replace("'", "''"))
                obj = _Connection.ExecuteScalar(query1 + whereClause)
                If obj Is Nothing OrElse obj Is DBNull.Value Then
                    Return Nothing
                End If
            End If
            Return obj.ToString
        End Function

        ''' <summary>
        ''' A column is accepted only when three things hold: its cas_rn resolves, it exists in dt,
        ''' and its "unit" extended property matches. An accepted column is stored on DOCalc.Columns
        ''' even if the other two fail.
        ''' </summary>
        Private Sub setupDOColumns(ByRef dt As DataTable)
            Dim col As DataColumn

            Dim tempCasRn As String = userCasRn(1, "Temp")
            Dim doCon As String = userCasRn(2, "DOmg")
            Dim doPct As String = userCasRn(3, "DOpc")

            Dim hasTemp As Boolean = tempCasRn IsNot Nothing

            Dim hasDOmg As Boolean = doCon IsNot Nothing
            Dim hasDOpc As Boolean = doPct IsNot Nothing
            Dim unit As String

            If hasTemp Then
                Try
                    ' DataColumnCollection returns Nothing for an unknown name, so a missing
                    ' column throws on the next line and the Catch clears the flag.
                    col = dt.Columns(tempCasRn)
                    If col.ExtendedProperties.Contains("unit") Then
                        unit = col.ExtendedProperties("unit").ToString.ToUpper
                    Else
                        unit = String.Empty
                    End If
                    ' After upper-casing, units such as "C", "°C" and "DEG C" pass, while an empty
                    ' unit fails.
                    If unit.StartsWith("C") OrElse unit.EndsWith("C") Then
                        DOCalc.Columns.Temp = col
                    Else
                        hasTemp = False
                    End If
                Catch
                    hasTemp = False
                End Try
            End If
            If hasDOmg Then
                Try
                    col = dt.Columns(doCon)
                    If col.ExtendedProperties.Contains("unit") Then
                        unit = col.ExtendedProperties("unit").ToString.ToUpper
                    Else
                        unit = String.Empty
                    End If
                    ' The unit must equal "MG/L" apart from letter case, so "mg/l" passes but "mg
                    ' L-1" fails.
                    If unit.Equals("MG/L") Then
                        DOCalc.Columns.DOmg = col
                    Else
                        hasDOmg = False
                    End If
                Catch
                    hasDOmg = False
                End Try
            End If
            If hasDOpc Then
                Try
                    col = dt.Columns(doPct)
                    If col.ExtendedProperties.Contains("unit") Then
                        unit = col.ExtendedProperties("unit").ToString.ToUpper
                    Else
                        unit = String.Empty
                    End If
                    ' Units such as "%" or "% SAT" pass.
                    If unit.StartsWith("%") Then
                        DOCalc.Columns.DOpc = col
                    Else
                        hasDOpc = False
                    End If
                Catch
                    hasDOpc = False
                End Try
            End If

            With DOCalc.Columns
                ' The first toolbar is visible only when all three columns passed, and any one
                ' failure hides it.
                toolbarManagerProfile.Toolbars(0).Visible = hasTemp AndAlso hasDOmg AndAlso hasDOpc
            End With

        End Sub

        Private Sub toolbarManagerProfile_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles toolbarManagerProfile.ToolClick
            ' For a calculation, an empty unit passes without a prompt; any unit other than "m"
            ' asks first, and Cancel stops the calculation.
            Dim eu As String = cboElevUnit.Text.ToUpper
            ' Tool keys other than the two calculate keys skip the unit check and do nothing
            ' further below.
            If Not eu.Equals("M") AndAlso (e.Tool.Key = "Calculate.pc" OrElse e.Tool.Key = "Calculate.mg") Then
                If Not eu.Equals(String.Empty) Then
                    Dim s As String = String.Format("Warning: Altitude units given '{0}'; expecting 'm'.  Continue?", eu)
                    Dim rslt As DialogResult = SyreRa.Common.Message.Show(s, SyreRa.Common.Message.Type.Warning, "", "Warning", MessageBoxDefaultButton.Button1)
                    If rslt = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If

            Dim key As String = e.Tool.Key
            If key = "Calculate.pc" Then
                ' Both calculations run on _ProfileTable through the DOCalc object that
                ' setupDOAltitude and setupDOColumns configured.
                DOCalc.CalculateDOpc(_ProfileTable)
            ElseIf key = "Calculate.mg" Then
                DOCalc.CalculateDOmg(_ProfileTable)
            End If
        End Sub

        ''' <summary>
        ''' Inside an MDI parent a close by the user hides the form instead, so the same instance can
        ''' be shown again; without a parent, or when the parent or the application closes, it closes
        ''' normally.
        ''' </summary>
        Private Sub EventData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            If Not Me.MdiParent Is Nothing AndAlso e.CloseReason = CloseReason.UserClosing Then
                ' Cancelling the close keeps the instance from being disposed, and Hide only
                ' removes it from view.
                e.Cancel = True
                Me.Hide()
            Else
            End If
        End Sub


#End Region

#End Region

    End Class
End Namespace
