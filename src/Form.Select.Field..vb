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
    ''' Widths of the list columns from element 1 on, with room for every field.
    ''' </summary>
    Private ArrMaxColWidths(98) As Integer
    Private ListViewColToSort As Integer
    ''' <summary>
    ''' PrtHdr is Nothing until assigned. Joining it with &amp; treats Nothing as an empty string,
    ''' but calling a String method on it throws.
    ''' </summary>
    Private PrtHdr As String

End Class
