' A point-of-sale window form that holds its on-screen controls as WithEvents fields, together
' with a few public dictionaries and a mode value that other code can read and change. The
' constructor builds the controls, and Dispose releases the component container before handing off
' to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_pos
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses elsewhere in this partial class
    ''' attach to their events; each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label_Date As System.Windows.Forms.Label
    Friend WithEvents Label_time As System.Windows.Forms.Label
    Friend WithEvents TextBox_Date As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_time As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label_ur_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_ur_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_input As System.Windows.Forms.Label
    Friend WithEvents TextBox_input As System.Windows.Forms.TextBox
    Friend WithEvents ListView_buy As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_pay As System.Windows.Forms.Panel
    Friend WithEvents Panel_main_kb As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel_gc As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_gc_up As System.Windows.Forms.Button
    Friend WithEvents Button_gc_np As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel_gs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_gs_top As System.Windows.Forms.Button
    Friend WithEvents Button_gs_up As System.Windows.Forms.Button
    Friend WithEvents Button_gs_np As System.Windows.Forms.Button
    Friend WithEvents Button_gs_end As System.Windows.Forms.Button
    Friend WithEvents Label_gc_title As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label_Smoney_til As System.Windows.Forms.Label
    Friend WithEvents Label_paymoney_til As System.Windows.Forms.Label
    Friend WithEvents Label_Odiscount_til As System.Windows.Forms.Label
    Friend WithEvents Label_Sdiscount_til As System.Windows.Forms.Label
    Friend WithEvents Label_paymoney_val As System.Windows.Forms.Label
    Friend WithEvents Label_Odiscount_val As System.Windows.Forms.Label
    Friend WithEvents Label_Sdiscount_val As System.Windows.Forms.Label
    Friend WithEvents TextBox_UNO As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_invoice_sn As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ct_name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label_Smoney_val As System.Windows.Forms.Label
    Friend WithEvents Label_print_arnk As System.Windows.Forms.Label
    Friend WithEvents TextBox_print_rank As System.Windows.Forms.TextBox

    Private Const PipeStr As String = "_'*"
    ''' <summary>
    ''' Public dictionaries with Object values, so anyone reading from them must cast; MyColorData
    ''' starts empty.
    ''' </summary>
    Public MyColorData As New Dictionary(Of String, Object)
    ''' <summary>
    ''' A field declared with no As clause is typed Object, so this holds a boxed Integer 0, not an
    ''' Integer.
    ''' </summary>
    Public G_CS_MODE = 0
    ''' <summary>
    ''' Starts empty, so indexing a key that has not been added throws KeyNotFoundException.
    ''' </summary>
    Public GC_SetData As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Seeded with "SN" mapped to 0, so reading "SN" works before any other code stores a value
    ''' there.
    ''' </summary>
    Public GS_SetData As New Dictionary(Of String, Object) From {{"SN", 0}}

    ''' <summary>
    ''' InitializeComponent must run first so the control fields exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call (disposing is True),
        ' and only if the container was created; the base Dispose always runs afterward.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
