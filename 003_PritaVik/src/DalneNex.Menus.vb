Imports Microsoft.Win32
Imports System.Threading
Imports System.Management

Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TaskbarClock
Imports System.Threading.Thread
Imports System.Resources

Partial Public Class DalneNex
    Inherits System.Windows.Forms.Form

    '==========     VIEW     =====================
    '==========     FILE     =====================
    '==========     SETTINGS     =====================
    '==========     Help     =====================

End Class
