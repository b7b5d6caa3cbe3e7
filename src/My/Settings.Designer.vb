Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://xmldata.qrz.com/xml/current/")>  _
        Public ReadOnly Property QrzXmlHttpsUrl() As String
            Get
                Return CType(Me("QrzXmlHttpsUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://xmldata.qrz.com/xml/current/")>  _
        Public ReadOnly Property QrzXmlHttpUrl() As String
            Get
                Return CType(Me("QrzXmlHttpUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.dxsummit.fi/text/dx25.html")>  _
        Public ReadOnly Property DxSpotUrl() As String
            Get
                Return CType(Me("DxSpotUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.hamqsl.com/solar101pic.php")>  _
        Public ReadOnly Property SolarImageUrl() As String
            Get
                Return CType(Me("SolarImageUrl"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.google.com")>  _
        Public ReadOnly Property PingHost() As String
            Get
                Return CType(Me("PingHost"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.MicroLog.My.MySettings
            Get
                Return Global.MicroLog.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Public Class MyOwnListViewColSort
    Implements IComparer
    Private ColToSort As Integer
    Private FldIsStrOrInt As String
    Private SortAscOrDesc As SortOrder
    Public Sub New(ByVal Column_Number As Integer, ByVal Str_Or_Int As String, ByVal Sort_Order As SortOrder)
        ColToSort = Column_Number
        FldIsStrOrInt = Str_Or_Int
        SortAscOrDesc = Sort_Order
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim ListViewItemX As ListViewItem
        Dim ListViewItemY As ListViewItem
        Dim XstrCompare As String
        Dim YstrCompare As String

        ' Convert the parameters to ListViewItem
        ListViewItemX = CType(x, ListViewItem)
        ListViewItemY = CType(y, ListViewItem)

        If ListViewItemX.SubItems.Count > ColToSort Then
            XstrCompare = ListViewItemX.SubItems.Item(ColToSort).Text
        Else
            XstrCompare = ""
        End If

        If ListViewItemY.SubItems.Count > ColToSort Then
            YstrCompare = ListViewItemY.SubItems.Item(ColToSort).Text
        Else
            YstrCompare = ""
        End If

        If SortAscOrDesc = SortOrder.Ascending Then
            If IsNumeric(XstrCompare) And IsNumeric(YstrCompare) Then
                Return (CDbl(XstrCompare).CompareTo(CDbl(YstrCompare)))
            Else
                Return (String.Compare(XstrCompare, YstrCompare))
            End If
        ElseIf SortAscOrDesc = SortOrder.Descending Then
            If IsNumeric(XstrCompare) And IsNumeric(YstrCompare) Then
                Return (CDbl(YstrCompare).CompareTo(CDbl(XstrCompare)))
            Else
                Return (String.Compare(YstrCompare, XstrCompare))
            End If
        Else
            Return (0)
        End If
    End Function
End Class
