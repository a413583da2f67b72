' Designer-generated part of the application's main window, an empty generated part whose Dispose
' releases the component container before the base form. It declares the form's controls: edge
' picture boxes, window buttons, menus, context menus, a property grid, tree views and a progress
' panel. It also holds per-kind element counters, the open project's name and path, and selection
' and lookup collections. Win32 imports read key state and register hotkeys.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing is True), not from
            ' the finalizer, and is skipped when the designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last, after owned components are gone, so the form's own
            ' resources are released in every case.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses, and assigning another instance to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents DownForm As System.Windows.Forms.PictureBox
    Friend WithEvents UpForm As System.Windows.Forms.PictureBox
    Friend WithEvents LeftForm As System.Windows.Forms.PictureBox
    Friend WithEvents RightForm As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonMinimizeW As System.Windows.Forms.Button
    Friend WithEvents ButtonNormalW As System.Windows.Forms.Button
    Friend WithEvents ButtonCloseW As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СоздатьПроектTSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьПроектTSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьПроэктКакTSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗакрытьПроектToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОткрытьПроектTSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыходTSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПроектToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПостроитьTSMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СправкаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ElementsPanel As System.Windows.Forms.TreeView
    Friend WithEvents MainFormPrj As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStripAllEls As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ИнструментыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НастройкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' UserProgressBar is a project type rather than a framework control.
    ''' </summary>
    Friend WithEvents UserProgressBar1 As UserProgressBar
    Friend WithEvents PanelProgress As System.Windows.Forms.Panel
    Friend WithEvents LabelProgress As System.Windows.Forms.Label
    Friend WithEvents BrowserElements As System.Windows.Forms.TreeView
    Friend WithEvents LabelBrowser As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripTabC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripTabBtn As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ИнструкцияToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuRadControl As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuAddRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuRadMakeTransp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripRemoveRad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuTabForm As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_DeleteTabPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuToBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuToFront As System.Windows.Forms.ToolStripMenuItem

#Region "Объявление переменных"

#Region "Счетчики элементов и свойства"
    ''' <summary>
    ''' Integer fields start at 0 until code sets them.
    ''' </summary>
    Private CountButtons As Integer 'Счетчик кнопок
    Private CountForms As Integer 'Счетчик форм
    Private CountLists As Integer 'Счетчик списков
    Private CountEdits As Integer 'Счетчик полей ввода
    Private CountCheckBox As Integer 'Счетчик чекбоксов
    Private CountTabs As Integer  'Счетчик Вкладок
    Private CountFrames As Integer  'Счетчик фреймов
    Private CountSpinNums As Integer  'Счетчик счетчиков
    Private CountProgressBars As Integer  'Счетчик прогрессбаров
    Private CountTrackBars As Integer  'Счетчик трак-баров
    Private CountRadioGroups As Integer  'Счетчик радио-групп
    Private CountRadioButtons As Integer  'Счетчик радио-кнопок
    Private CountTabButtons As Integer  'Счетчик кнопок-вкладок
    Private CountCombo As Integer  'Счетчик комбо-боксов
    Private CountFrameLines As Integer  'Счетчик строк фремов

    ''' <summary>
    ''' Both strings stay Nothing until a project name and path are assigned.
    ''' </summary>
    Private NowProjectName As String 'Имя открытого проекта (только имя проекта)
    Private NowProjectPath As String 'НазваниеПути к открытому проекту (телепорта)

    ''' <summary>
    ''' A non-generic Hashtable stores keys and values as Object, so reads need casts.
    ''' </summary>
    Private PropertyList As New Hashtable

#End Region

    Private SearchedParent As Control
    ''' <summary>
    ''' Public, so code outside the form can read or replace it, and it is Nothing until assigned.
    ''' </summary>
    Public MouseRightClickedElement As Control
    Public ProjectType As String

    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Public ProjectLoaded As Boolean 'Загружать проект или нет?
    Public ProjectSaved As Boolean 'Сохранять проект или нет?

    Public PathConfigure As String

#End Region

#Region "Клавиатура"
    ''' <summary>
    ''' In the returned Short, the high-order bit is set (the value is negative) while the key is
    ''' down. The Keys value is passed as the virtual-key code.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetAsyncKeyState")> _
    Public Shared Function GetAsyncKeyState(ByVal vKey As Keys) As Short
    End Function
#End Region

#Region "Горячие клавиши"
    ''' <summary>
    ''' Registration fails with False if another registration already holds the combination. Each
    ''' press then posts WM_HOTKEY to the given window, and the id tells hotkeys apart.
    ''' </summary>
    Private Declare Auto Function RegisterHotKey Lib "user32" _
     Alias "RegisterHotKey" ( _
     ByVal hWnd As IntPtr, _
     ByVal id As Int32, _
     ByVal fsModifiers As Int32, _
     ByVal vk As Int32) As Boolean

    ''' <summary>
    ''' Must get the same window handle and id used at registration, while that handle still exists.
    ''' </summary>
    Private Declare Auto Function UnregisterHotKey Lib "user32" _
     Alias "UnregisterHotKey" ( _
     ByVal hWnd As IntPtr, _
     ByVal id As Int32) As Boolean

    ''' <summary>
    ''' WParam of this message carries the id given to RegisterHotKey.
    ''' </summary>
    Private Const WM_HOTKEY As Integer = &H312
#End Region

#Region "Множественное выделение и отрисовка"
    ''' <summary>
    ''' ArrayList accepts duplicates and Nothing, so code adding controls has to avoid repeats
    ''' itself.
    ''' </summary>
    Private DeletingControls As New ArrayList
    Private SelObjects As New ArrayList
    Private OldDrawedEl As Control
#End Region

#Region "Коллекции"
    ''' <summary>
    ''' Hashtable.Add throws on a duplicate key, while assigning through the indexer overwrites the
    ''' old entry.
    ''' </summary>
    Private ElementsTree As New Hashtable

#End Region

    ''' <summary>
    ''' InitializeComponent creates and lays out every control. Until it returns, all control fields
    ''' above are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
