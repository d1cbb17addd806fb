' Specializes an averages report for lake data by handing execution and parameters to the
' LakeAnalysis object, while the annual and monthly variants differ only in how many months they
' average. The monthly class inherits everything else from the annual one, so both share the same
' analysis, metadata logic and parameter storage.
Imports SyreRa.Common
Imports SyreRa.Common.IO
Imports SyreRa.Reports
Imports SyreRa.Common.Reports

<ComponentModel.Description("Lake Annual Averages Report")> _
Public Class AveragesAnnualReport
    Inherits AveragesReport

    Protected Overrides Function GetAnalysisData(ByVal facilityId As Integer, ByVal ebatch As Integer) As DataTable
        Me.LakeAnalysis.Execute(facilityId, ebatch)
        ' The cast reaches the table that the Execute call above fills, so Execute must run first.
        Return CType(Me.LakeAnalysis, SyreRa.Common.Reports.IGridReport).DataTable
    End Function

    Protected Overrides Function GetReportInfo() As SyreRa.Common.Reports.ReportInfo
        ' The id comes from LakeAnalysis, but the name, type string and description come from the
        ' runtime type, so the monthly subclass reports its own description.
        Return New SyreRa.Common.Reports.ReportInfo( _
                Me.LakeAnalysis.ReportInfo.Id, _
                Me.GetType.Name, _
                "class", _
                String.Empty, _
                -1, _
                Reflection.Assembly.GetExecutingAssembly.GetName.Name + "," + Me.GetType.FullName, _
                CType(Me.GetType.GetCustomAttributes(False)(0), ComponentModel.DescriptionAttribute).Description)
    End Function

    Protected Overrides ReadOnly Property NumberOfMonths() As Integer
        Get
            Return 12
        End Get
    End Property

    ''' <summary>
    ''' Getting or setting parameters goes straight to LakeAnalysis, so the report and its analysis
    ''' always see the same collection.
    ''' </summary>
    Public Overrides Property Parameters() As SyreRa.Common.Reports.ParameterCollection
        Get
            Return Me.LakeAnalysis.Parameters
        End Get
        Set(ByVal value As SyreRa.Common.Reports.ParameterCollection)
            Me.LakeAnalysis.Parameters = value
        End Set
    End Property
End Class

<ComponentModel.Description("Lake Monthly Averages Report")> _
Public Class AveragesMonthlyReport
    Inherits AveragesAnnualReport

    Protected Overrides ReadOnly Property NumberOfMonths() As Integer
        Get
            Return 1
        End Get
    End Property

End Class
