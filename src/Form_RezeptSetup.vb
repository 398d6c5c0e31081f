' Declares a designer-generated partial form with four event-capable buttons and four path arrays;
' the constructor builds the controls, and Dispose releases the component container before the
' base form.
Imports System.windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSyahoDPCOrderUp As System.Windows.Forms.Button
    Friend WithEvents btnKokuhoDPCOrderUp As System.Windows.Forms.Button
    Friend WithEvents btnSyahoDPCOrderDown As System.Windows.Forms.Button
    Friend WithEvents btnSyahoDPCListDelete As System.Windows.Forms.Button

    ''' <summary>
    ''' In Visual Basic the number in parentheses is the upper bound, so each of these arrays holds
    ''' 21 elements (indexes 0 to 20).
    ''' </summary>
    Private SelectSPath(20), SelectKPath(20) As String
    ''' <summary>
    ''' Each of these arrays holds 11 elements (indexes 0 to 10).
    ''' </summary>
    Private SelectDSPath(10), SelectDKPath(10) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form is still disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
