' Declares part of a Windows Forms form class, holding seven private string fields and the
' component container the designer requires.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these strings starts as Nothing rather than empty until assigned.
    ''' </summary>
    Private strRobo As String
    Private strSche As String
    Private strOption As String
    Private strTime As String
    Private strSC As String
    Private strSrc As String
    Private strDst As String

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

End Class
