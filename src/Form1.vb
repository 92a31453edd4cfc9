' Declares the state Form1 keeps: per-form collections and values, one shared slot for each of
' several system objects, Win32 functions for finding, reparenting, messaging and closing other
' windows, and WithEvents references to menu items, panels and custom controls. The Win32 calls
' chain, since FindWindow and FindWindowEx yield the handles that SetParent, GetWindowText and
' SendMessage take. Fields declared with New start as empty dictionaries, while the rest stay
' Nothing, zero or False until assigned.
Imports System.Xml.XPath
Imports CefSharp
Imports CefSharp.WinForms

Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Threading
Imports System.ComponentModel



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    Private owlbearlink As String
    ''' <summary>
    ''' Created empty with the form, so adds and lookups work at once; Add with a key already
    ''' present throws ArgumentException.
    ''' </summary>
    Public StatModsSys As New Dictionary(Of String, StatModSystem)
    ''' <summary>
    ''' Declared without New, so PlayerStat and CharacterList stay Nothing until assigned, and use
    ''' before that raises NullReferenceException.
    ''' </summary>
    Public PlayerStat As List(Of Dictionary(Of String, Object))
    Public BlockComplete As New Dictionary(Of String, String)
    Public CharacterList As Dictionary(Of String, Object)
    Public RBSystemColors As Color()
    Private Discordx As IntPtr
    Private Notepadx As Process
    Private NotepadFileName As String
    Public Statfile As String
    Public CastingSpell As Integer

    ''' <summary>
    ''' Shared fields belong to the Form1 type, not an instance, so every Form1 sees the same
    ''' objects; ActionSys, BonusSys and ReactionSys are three slots of one type, as are ResAdvSys
    ''' and ResCbtSys.
    ''' </summary>
    Public Shared Current_Character As CharacterInfoDisp
    Public Shared SheetColObj As MyColorDialogue
    Public Shared ActionSys As ActionSystem
    Public Shared BonusSys As ActionSystem
    Public Shared ReactionSys As ActionSystem
    Public Shared SpellCastSys As SpellCastSystem
    Public Shared ResAdvSys As CommonResourceSystem
    Public Shared ResCbtSys As CommonResourceSystem
    Public Shared StatSys As StatSystem
    Public Shared FeatureSys As FeatureSystem
    Public Shared NoteSys As NoteSystem

    ''' <summary>
    ''' Declare Auto lets the runtime choose the ANSI or Unicode entry point; it is Public so code
    ''' outside the form can reparent a window.
    ''' </summary>
    Public Declare Auto Sub SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr)
    ''' <summary>
    ''' Returns IntPtr.Zero when no top-level window matches; Nothing for an argument drops that
    ''' criterion.
    ''' </summary>
    Private Declare Auto Function FindWindow Lib "user32.dll" Alias "FindWindow" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    Private Declare Auto Function GetWindowText Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal nMaxCount As Integer) As Integer

    ''' <summary>
    ''' Searches children of hWndParent after hWndChildAfter; IntPtr.Zero there starts at the first
    ''' child.
    ''' </summary>
    Private Declare Auto Function FindWindowEx Lib "user32.dll" Alias "FindWindowEx" (ByVal hWndParent As IntPtr, ByVal hWndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
    ''' <summary>
    ''' Synchronous: waits until the target window has handled the message.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' The receiving window may still decline to close, for example by prompting.
    ''' </summary>
    Private Const WM_CLOSE As UInt32 = &H10

    Public fullLoaded As Boolean

#End Region

#Region "ControlSize"

    ''' <summary>
    ''' Nothing until assigned, as it is declared without New.
    ''' </summary>
    Private controlPositions As List(Of ControlPosition)
    Public Attribute_expand_offset As Integer

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these items' events through Handles clauses.
    ''' </summary>
    Friend WithEvents PickSorcerer_2ndb As ToolStripMenuItem
    Friend WithEvents PickSorcerer_3rd As ToolStripMenuItem
    Friend WithEvents PickSorcerer_4th As ToolStripMenuItem
    Friend WithEvents PickSorcerer_5th As ToolStripMenuItem
    Friend WithEvents PickSorcerer_6th As ToolStripMenuItem
    Friend WithEvents PickSorcerer_7th As ToolStripMenuItem
    Friend WithEvents PickSorcerer_8th As ToolStripMenuItem
    Friend WithEvents PickSorcerer_9th As ToolStripMenuItem
    Friend WithEvents PickWarlock As ToolStripMenuItem
    Friend WithEvents PickWarlock_cantrip As ToolStripMenuItem
    Friend WithEvents PickWarlock_1st As ToolStripMenuItem
    Friend WithEvents PickWarlock_2nd As ToolStripMenuItem
    Friend WithEvents PickWarlock_3rd As ToolStripMenuItem
    Friend WithEvents PickWarlock_4th As ToolStripMenuItem
    Friend WithEvents PickWarlock_5th As ToolStripMenuItem
    Friend WithEvents PickWarlock_6th As ToolStripMenuItem
    Friend WithEvents PickWarlock_7th As ToolStripMenuItem
    Friend WithEvents PickWarlock_8th As ToolStripMenuItem
    Friend WithEvents PickWarlock_9th As ToolStripMenuItem
    Friend WithEvents PickWizard As ToolStripMenuItem
    Friend WithEvents PickWizard_cantrip As ToolStripMenuItem
    Friend WithEvents PickWizard_1st As ToolStripMenuItem
    Friend WithEvents PickWizard_2nda As ToolStripMenuItem
    Friend WithEvents PickWizard_2ndb As ToolStripMenuItem
    Friend WithEvents PickWizard_3rda As ToolStripMenuItem
    Friend WithEvents PickWizard_3rdb As ToolStripMenuItem
    Friend WithEvents PickWizard_4th As ToolStripMenuItem
    Friend WithEvents PickWizard_5th As ToolStripMenuItem
    Friend WithEvents PickWizard_6th As ToolStripMenuItem
    Friend WithEvents PickWizard_7th As ToolStripMenuItem
    Friend WithEvents PickWizard_8th As ToolStripMenuItem
    Friend WithEvents PickWizard_9th As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents PickSearch As ToolStripMenuItem
    Friend WithEvents PickSearch_SearchBox As ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents Invert_Button As Button
    Friend WithEvents Person_Button As Button
    ''' <summary>
    ''' Custom control types, also WithEvents, so Handles clauses can bind to their events.
    ''' </summary>
    Friend WithEvents AcDisplay1 As ACDisplay
    Friend WithEvents CoinCalc1 As CoinCalc
    Friend WithEvents EquipmentPage_FlowControls As FlowLayoutPanel
    Friend WithEvents SpellPage_FlowControls As FlowLayoutPanel
    Friend WithEvents Flow_Action As FlowLayoutPanel
    Friend WithEvents Flow_SpellSlots As FlowLayoutPanel
    Friend WithEvents Flow_ResCombatDisp As FlowLayoutPanel
    Friend WithEvents Flow_ResAdvDisp As FlowLayoutPanel
    Friend WithEvents Flow_CharStat As FlowLayoutPanel
    Friend WithEvents BonusPage As TabPage
    Friend WithEvents Flow_Bonus As FlowLayoutPanel
    Friend WithEvents ReactionPage As TabPage
    Friend WithEvents Flow_Reaction As FlowLayoutPanel
    Friend WithEvents HPbar1 As HPbar
    Friend WithEvents HpChange_Log As RichTextBox
    Friend WithEvents Flow_FeatureDisp As FlowLayoutPanel
    Friend WithEvents PBox_CharToken As PictureBox
    Friend WithEvents Flow_NotesDisp As FlowLayoutPanel
    Friend WithEvents Label_CharNameDets As Label
    Friend WithEvents Label1 As Label

End Class
