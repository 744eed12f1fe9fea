' Designer-side part of a Windows Forms window that declares its controls, such as two FlexGrid
' grids, C1 input boxes, labels, group boxes, a combo box and a menu item, together with private
' fields for edit and calculation state. The constructor builds the controls first, and Dispose
' tears down the designer's component container before the base form. The numeric and flag fields
' start at zero, False or Nothing until other members of the class set them.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created by the field initializer, so this grid exists before the constructor body runs
    ''' InitializeComponent.
    ''' </summary>
    Private fgZ As New C1.Win.C1FlexGrid.C1FlexGrid

    Private inhalt As String
    'Speicherung der Beträge vor und nach der Veränderung bei Zahlenänderung
    Private Thesbetrag As Double
    Private Nachbetrag As Double

    'Zur Bestimmung der Grid-Spalten und Zeilen bei einem Klick
    Private Index1, index2, index3 As Integer

    'speichert den Inhalt der Zelle bei Zahlenänderung
    Private wertalt As Object
    'speichert die Konstante von Dokument, Aktie, Anleihe, Fond, Wechsel
    Private comboindexalt As Object
    'wird auf True gesetzt, wenn Daten geändert wurden
    Private datenänderung As Boolean
    ''' <summary>
    ''' Both references stay Nothing until assigned, so any use must first check or set them.
    ''' </summary>
    Private tb As System.Windows.Forms.TextBox
    Private tk As System.Windows.Forms.ComboBox
    'speichert die sichtbare Zeile
    Private z As Integer
    Private i As Integer
    Private j As Integer
    Private abbruch As Boolean = False

    Private Unternehmenswert As Double
    Private AnzahlJahre As Integer
    Private Rechenjahr As Integer
    Private Planjahre As Integer
    Private DiZi As Double
    Private maxspalte As Integer
    ''' <summary>
    ''' Declared without an As clause, so hi1 and hi2 are typed Object and can hold any value.
    ''' </summary>
    Private hi1
    Private hi2

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The flag is True only for an explicit Dispose call; on the finalizer path it is False,
        ' and the owned components must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its window handle after the
        ' component container has been handled.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to such a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents fg3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents KapZinsR As C1.Win.C1Input.C1TextBox
    Friend WithEvents ZiR4 As C1.Win.C1Input.C1TextBox
    Friend WithEvents ZiR3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents ZiR2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents ZiR1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents KapZinsP As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Zi3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Zi2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Zi1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Köstverlustvortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents GewVerlustvortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents HBVortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fg4 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents WwwdalberacomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
