Imports System.Drawing.Font
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSelF
    Inherits System.Windows.Forms.Form

    ' IContainer object, "components", holds all components (objects)
    ' required for the form. This container holds the kind of objects 
    ' that have a Site property of type ISite. i.e. it holds all the 
    ' individual components on the form (the items on our toolbox).
    ' If "components" is not destroyed by explicitly calling its 
    ' Dispose method , it is destroyed when garbage is collected. If we 
    ' add a component "C" to an IContainer "components" and if "components ' 
    ' is destroyed, then C is also destroyed automatically. 
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Nothing in this part sets these fields, so a new form starts with the Booleans False, the
    ''' Integers 0 and the rest Nothing.
    ''' </summary>
    Private CourierFontExists As Boolean
    Private InitializingTheForm As Boolean
    Private ListViewBoxHasColumns As Boolean
    ''' <summary>
    ''' Element n holds the width of ListView column n - 1, for up to 99 columns.
    ''' </summary>
    Private ArrMaxColWidths(99) As Integer
    Private ListViewColToSort As Integer
    ''' <summary>
    ''' PrtHdr is Nothing until assigned. Joining it with &amp; treats Nothing as an empty string,
    ''' but calling a String method on it throws.
    ''' </summary>
    Private PrtHdr As String

End Class
