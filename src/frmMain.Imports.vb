Option Strict On
Option Explicit On
Imports System
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Constants
Imports System.Timers
Imports System.Type
Namespace Interaction
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


End Class
End Namespace
