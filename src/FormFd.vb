' Declares a Windows Forms form. Its constructor builds the designer controls, and Dispose
' releases the component container before the base form. Its fields hold the child controls, a
' bitmap with its Graphics, large pixel-coordinate arrays, and integer, Boolean and string state.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PicBoxBandChart As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonRep As Button
    Friend WithEvents TbTop As TextBox
    Friend WithEvents ButtonDf As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents LabBlkLine As Label

    Dim BitMapFdUsMap As Bitmap

    Dim GraphicFdUsMap As Graphics

    ''' <summary>
    ''' Read from application settings once, each time a form instance is created.
    ''' </summary>
    Dim DxSpotUrl As String = My.Settings.DxSpotUrl

    Dim CbAddTf, CbChgTf, CbDelTf, CbPrtTf, Tf, ValidClass, ValidSect As Boolean

    ''' <summary>
    ''' VB array bounds are inclusive, so each array holds 300001 integers (indices 0 through
    ''' 300000).
    ''' </summary>
    Dim ArrGLmapPixelX(300000) As Integer
    Dim ArrGLmapPixelY(300000) As Integer
    Dim ArrMaxColWidths(16) As Integer

    Dim FdUsMapWid, FdUsMapHt,
        FdVeMapWid, FdVeMapHt,
        FdBcMapWid, FdBcMapHt,
        HisLocMapDotTop, HisLocMapDotLeft, ListViewColToSort, MapDotPixY, MapDotPixX, MapWid, MapHt, NumGLmapPts, SunDotTop, SunDotLeft, UsMapTop, UsMapLeft, UsMapWid, UsMapHt As Integer

    Dim ArrlSectCode4maps, CbQrtExCan, FdBandChart2Disp, HadFocus, SectionB4change,
        UsMap, VeMap, WoMap As String

End Class
