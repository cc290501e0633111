Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every field here is declared WithEvents, so any method of frmMain can subscribe to one of
    ''' these controls with a Handles clause naming the field instead of calling AddHandler. Each
    ''' field holds Nothing until a control instance is assigned, and Handles bindings only take
    ''' effect from that assignment onward.
    ''' </summary>
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a different ComboBox to a WithEvents field detaches its Handles-bound methods from
    ''' the old instance and attaches them to the new one, so replacing this control at run time
    ''' keeps its handlers wired.
    ''' </summary>
    Private WithEvents cboPort As System.Windows.Forms.ComboBox
    Private WithEvents btnOpen As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Whether this button reacts to clicks depends on a method of frmMain that lists it in a
    ''' Handles clause. The declaration alone wires no behaviour.
    ''' </summary>
    Private WithEvents cmdSend As System.Windows.Forms.Button
    Private WithEvents txtSend As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Private access means only frmMain's own members can reach this RichTextBox. Code outside the
    ''' form cannot write to it directly.
    ''' </summary>
    Private WithEvents rtbDisplay As System.Windows.Forms.RichTextBox
    Private WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents cboPowerSave As System.Windows.Forms.ComboBox
    Private WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents Label24 As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label33 As System.Windows.Forms.Label
    Private WithEvents Label35 As System.Windows.Forms.Label
    Private WithEvents Label34 As System.Windows.Forms.Label
    Private WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' Group boxes and labels are also declared WithEvents, so they can carry Handles bindings like
    ''' the input controls, though plain containers often need none.
    ''' </summary>
    Private WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Private WithEvents Label41 As System.Windows.Forms.Label
    Private WithEvents btnClearWindow As System.Windows.Forms.Button
    Private WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Private WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Private WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' Until this field is assigned, reading a member such as SelectedIndex through it throws
    ''' NullReferenceException. Code that uses it must run only after the control instance has been
    ''' assigned.
    ''' </summary>
    Private WithEvents cboAlarmTrigger As System.Windows.Forms.ComboBox
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox

End Class
