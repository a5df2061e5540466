' Holds the Windows Forms screen's control fields, a few class-level flags and position values, an
' XML path constant, and the override that tears the form down. The controls cover printer and
' layout choice, From/To range text boxes and combos, a multi-row sheet, an ActiveX control, a
' progress bar, numbered buttons paired with labels, and a file-open dialog. Each control field is
' declared WithEvents, so a handler in this class can attach to it through a Handles clause.
' Reassigning such a field moves those handlers to the new object. Dispose releases the components
' container before the base form runs its own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOT0310
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-control components; it stays Nothing unless something is added to it,
    ''' which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents lbl処理区分 As System.Windows.Forms.Label
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cboLayout As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cntPanel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents btn06 As System.Windows.Forms.Button
    ''' <summary>
    ''' ActiveX host wrapper; as a Forms control it is released with the form's control tree, not
    ''' through the components container.
    ''' </summary>
    Friend WithEvents MLmeControl1 As AxMLMECONTROLLib.AxMLmeControl
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lbl09 As System.Windows.Forms.Label
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents btn09 As System.Windows.Forms.Button
    Friend WithEvents btn07 As System.Windows.Forms.Button
    Friend WithEvents btn05 As System.Windows.Forms.Button
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl抽出件数 As System.Windows.Forms.Label
    Friend WithEvents lblTitle件数 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl選択件数 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkCut As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grp検索条件 As System.Windows.Forms.GroupBox
    Friend WithEvents mrsMEISAI As GrapeCity.Win.ElTabelle.MultiRowSheet
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDenpTo As NnsTextBox.NnsTextBox
    Friend WithEvents txtDenpFrom As NnsTextBox.NnsTextBox
    Friend WithEvents cboSDateFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblSiireCD As System.Windows.Forms.Label
    Friend WithEvents cboSDateTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSDateFrom As NnsTextBox.NnsTextBox
    Friend WithEvents txtSDateTo As NnsTextBox.NnsTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOndoFrom As NnsTextBox.NnsTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOndoTo As NnsTextBox.NnsTextBox
    Friend WithEvents lblTenpoNM As System.Windows.Forms.Label
    Friend WithEvents cboTenpo As System.Windows.Forms.ComboBox
    Friend WithEvents txtTenpo As NnsTextBox.NnsTextBox
    Friend WithEvents lblTenpoCD As System.Windows.Forms.Label
    Friend WithEvents txtMaisuu As NnsTextBox.NnsTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblAddr As System.Windows.Forms.Label
    Friend WithEvents chk総額 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboSEIZOU As System.Windows.Forms.ComboBox
    Friend WithEvents txtSEIZOU As NnsTextBox.NnsTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A component rather than a control, so it never appears in the form's Controls collection.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Dim at class level makes these fields Private, so they are visible only inside this class,
    ''' across all of its partial declarations.
    ''' </summary>
    Dim mblnChk_Cancel As Boolean
    Dim mblnERR_On As Boolean
    Dim mblnFlgUpKey As Boolean
    ''' <summary>
    ''' Holds a System.Data ConnectionState value; until assigned it is the enum's zero member,
    ''' Closed.
    ''' </summary>
    Dim mIniCnnState As ConnectionState 'ｺﾈｸｼｮﾝの状態を保持
    ''' <summary>
    ''' Public Const, so outside code can read the path without a form instance, and the string is
    ''' copied into callers when they compile.
    ''' </summary>
    Public Const C_FILE_MyXML As String = "\INI\OT0310_ﾗﾍﾞﾙ印刷.xml" 'XMLﾌｧｲﾙ
    Dim mintMouseX As Integer
    Dim mintPosX1_mrsJAN As Integer   'ｶｰｿﾙを合わせるためのX軸保持用
    Dim mintPosX2_mrsJAN As Integer
    Private mblnFlgCancel As Boolean

    ''' <summary>破棄</summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where managed objects such as the container
        ' may already be finalized, so they are touched only when it is True.
        If disposing Then
            ' Guards the case where the container was never created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whatever the value of disposing, so the base form's own cleanup always happens;
        ' with disposing True that cleanup includes the child controls held in the fields above.
        MyBase.Dispose(disposing)
    End Sub

End Class
