Option Explicit On

Imports System.Drawing.Printing
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PressureBuild_SummaryPanel
    Inherits QUASATOR_PrintableControl

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This type comes from VistaButton.vb in this project rather than Windows Forms.
    ''' </summary>
    Friend WithEvents btn_Copy_Inputs_to_PB As VistaButtons.VistaButton

    ''' <summary>
    ''' Public and Const, so the value is compiled into every caller that reads it. Changing it
    ''' means rebuilding those callers too, not only this file.
    ''' </summary>
    Public Const LAP_COLS As Integer = 9

    ''' <summary>
    ''' Object references start as Nothing, so members of common cannot be read until it is
    ''' assigned.
    ''' </summary>
    Private common As CommonData

    ''' <summary>
    ''' Starts as Nothing, like common, and must be assigned before any member of PBA is used.
    ''' </summary>
    Private PBA As PressureBuildAnalysis

End Class
