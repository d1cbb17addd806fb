' Declares the state of a Windows Forms window: a component container, a data connection, chart
' series caches, a mutex, a unit converter, point styles and a grid reference, plus layout
' constants and disposal.
Option Explicit On
Option Strict On
Imports System.Drawing.Drawing2D
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabControl
Imports SyreRa.Reports
Imports SyreRa.Reports.Graphs
Imports SyreRa.Common.IO
Imports SyreRa.Common.ExtensionMethods
Imports SyreRa.Common.Data
Imports SyreRa.Common.UI
Imports SyreRa.Common.UI.DataControls
Imports SyreRa.Common.Collections

Namespace BelvaTro.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class EventData
        Inherits System.Windows.Forms.Form

#Region "Components"
        Private components As System.ComponentModel.IContainer

#Region "Toolbars"
#End Region

#Region "Chart Toolbars"
#End Region

#Region "tabProfileTable Toolbars"
#End Region

#End Region

#Region "Member Variables"
        Private _Connection As SyreRa.Common.Data.Connection
        Private m_SeriesDataCache As List(Of Steema.TeeChart.Styles.Series)
        ''' <summary>
        ''' Hashtable keys and values are untyped, so with Option Strict On, reads need explicit
        ''' casts.
        ''' </summary>
        Private m_SeriesControlCache As Hashtable
        Private m_SeriesCacheDirty As Boolean
        Private m_SeriesCacheLoaded As Boolean
        Private m_EventMutex As Threading.Mutex
        Private m_UnitConverter As SyreRa.Common.Data.Units
        Private m_SampleSymbols As List(Of Steema.TeeChart.Styles.PointerStyles)


        Private _ActiveGrid As UltraGrid
#End Region

#Region "Constants"
        Private Const AXIS_WIDTH As Single = 7.5F
        Private Const MARGIN_FACTOR As Single = 0.6F
#End Region

#Region "Properties"
#End Region

        ''' <summary>
        ''' Created when the form is constructed, so it exists for the form's whole lifetime.
        ''' </summary>
        Private DOCalc As New DOCalculator

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally ensures the base Form still releases its resources even if disposing the
            ' container throws.
            Try
                ' Contained components are disposed only on an explicit Dispose call, not during
                ' finalization, and only if a container was assigned.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
End Namespace
