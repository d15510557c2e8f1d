<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-control components only. Child controls are disposed by the base Form through its
    ''' Controls collection, not through this container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents UserGuideMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Btn_ReOutFile As System.Windows.Forms.Button
    Friend WithEvents Text_ReOutFile As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Btn_ReInFile As System.Windows.Forms.Button
    Friend WithEvents Text_ReInFile As System.Windows.Forms.TextBox
    Friend WithEvents Check_BeforeLine As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Btn_KomaInFile As System.Windows.Forms.Button
    Friend WithEvents Text_KomaInFile As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text_KomaKanri As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RadioBtn_Comment As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtn_DelLine As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_KomaOutFile As System.Windows.Forms.Button
    Friend WithEvents Text_KomaOutFile As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Butn As System.Windows.Forms.Button
    Friend WithEvents NewToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents DoToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label17 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level declares a Private field. Both strings start as Nothing rather than an
    ''' empty string, so callers must allow for Nothing.
    ''' </summary>
    Dim keikoku As String
    Dim uwagaki As String
    Private objMutex As System.Threading.Mutex

    ''' <summary>
    ''' InitializeComponent must stay first in the constructor. Code added after it can use the
    ''' controls; code placed before it would find them Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose always run, even if a component throws while being
        ' disposed. Without it, the form's window handle and child controls would not be released.
        Try
            ' disposing is False when called from the finalizer, where other managed objects may
            ' already be finalized, so components is touched only on an explicit Dispose. It is
            ' Nothing when no component was added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
