' Declares part of a designer-marked Windows Forms class, whose private fields are shared by every
' partial declaration of that class.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Hauptmenü
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These flags start as False, and the Integer below starts at zero, when the form is created.
    ''' </summary>
    Private Flag_Suche_Benden As Boolean
    Private Flag_Internetaufrufen As Boolean
    Private lgGefunden As Integer
    Private flag_Protokoll_suchen As Boolean
    Private flag_NRW_mitUnterorganisationen As Boolean
End Class
