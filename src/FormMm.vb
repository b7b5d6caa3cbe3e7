' Holds the state for a Windows Forms form: paired X/Y pixel-coordinate arrays, string flags and
' settings, and strings listing allowed characters built from shared letter and digit sets.
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Drawing2D

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private ArrGLmapPixelX(300000) As Integer
    Private ArrGLmapPixelY(300000) As Integer

    ''' <summary>
    ''' The code and paint-flag arrays allow indices up to 450, while the matching coordinate arrays
    ''' allow only up to 400.
    ''' </summary>
    Private ArrWmDxccPixelDxCode(450) As String
    Private ArrWmDxccPixelX(400) As Integer
    Private ArrWmDxccPixelY(400) As Integer
    Private ArrWmDxccPixelPaintYn(450) As String

    Private ArrWkStatePixelX(50) As Integer
    Private ArrWkStatePixelY(50) As Integer

    ''' <summary>
    ''' Read from application settings when the form instance is created, before the constructor
    ''' body runs.
    ''' </summary>
    Private DxSpotUrl As String = My.Settings.DxSpotUrl

    Private UsOrCan As Boolean = False

    Private CurLog As String = ""
    Private SecondsSinceLastSolarDisplay As Integer = 999

    Private GreyLineMapHasRedDotYn As String = "N"

    Private RedDotUsMapRightBorW As String = "I"

    Private WorldMapDispCountryDots As String = "N"
    Private WorldMapDispGrayLine As String = "N"
    Private WorldMapDispSun As String = "N"

    Private VCaz As String = "abcdefghijklmnopqrstuvwxyz"
    Private VCA As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Private VC0 As String = "0123456789"
    ''' <summary>
    ''' Declared after the base sets, because field initializers run in declaration order.
    ''' </summary>
    Private VCcall As String = VCaz & VCA & VC0 & "/"
    Private VCdateD As String = VC0 & "-"
    Private VCdateS As String = VC0 & "/"
    Private VCtimes As String = VC0 & ":"
    Private VCnotes As String = VCaz & VCA & VC0 & "(`@#$& +-=:<>,./)"
    Private VCreport As String = VCaz & VCA & VC0 & "( -.,)/"
    Private VCfreq As String = VCaz & VCA & VC0 & " -,."

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
