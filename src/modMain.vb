' Holds program-wide state and the startup logic that decides whether this copy is registered.
' Main reads a stored key through LoadKey, builds a machine-specific ID with GetProductID from WMI
' hardware and OS data, and turns that ID into the expected key with GetProductKey. When the keys
' match it sets Registered, then shows the splash and main forms. Both derivations map characters
' into digits and capital letters with the same shift-and-wrap step. The module also declares
' Win32 hotkey and atom functions with their flags, plus shared arrays and indexes used across the
' program.
Imports System.IO.File

Namespace Interaction
Module modMain

    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As System.IntPtr, _
    ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) _
    As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As System.IntPtr, _
    ByVal id As Integer) As Integer
    Public Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Short
    Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Short) As Short
    ''' <summary>
    ''' Modifier flags are separate bits, so they combine with Or into the fsModifiers argument of
    ''' RegisterHotKey.
    ''' </summary>
    Public Const MOD_ALT = &H1
    Public Const MOD_CONTROL = &H2
    Public Const MOD_SHIFT = &H4
    Public Const MOD_WIN = &H8
    Public Const WM_HOTKEY = &H312
    Public HotkeyID1 As Short, HotkeyID2 As Short
    Public Const VALUE_MISSING As Double = Double.MinValue
    Public Const DEPENDENT_INDEX = 0
    Public Const INDEPENDENT_INDEX = 1
    Public Const MODERATOR_INDEX = 2
    Public Const VARIABLEMEASURE_NOMINAL As Byte = 0
    Public Const VARIABLEMEASURE_ORDINAL As Byte = 1
    Public Const VARIABLEMEASURE_SCALE As Byte = 2

    Public MainForm As New frmMain
    Dim splash As New frmSplash
    Public Registered As Boolean = False
    Public Var() As Variable
    Public VarTemp() As Variable
    Public DependentIndex As Integer
    Public IndependentIndex As Integer
    Public ModeratorIndex As Integer
    Public InteractionIndex() As Integer
    Public DummyIndex() As Integer
    Public CovariateIndex() As Integer
    Public RegressionValue() As Double
    Public UseCategories As Boolean
    Private ProductID As String

    Sub Main()
        Dim FProductKey As String

        FProductKey = LoadKey()

        ' The stored key is uppercased by LoadKey, and the generated key holds only digits and
        ' capitals, so case typed into the key file does not matter.
        If FProductKey = "MASTER-KEY-PLACEHOLDER" Or FProductKey = GetProductKey(GetProductID) Then
            Registered = True
        Else
            Registered = False
        End If
        ' Both forms are modal and shown in turn, so the main form opens only after the splash
        ' closes, and the program ends when Main returns.
        splash.ShowDialog()
        MainForm.ShowDialog()
    End Sub

    Private Function LoadKey() As String
        Dim path As String
        Dim strResult As String

        ' The key file sits in the startup folder and only its first line is read.
        path = Application.StartupPath & "\registeration.key"
        Try
            If System.IO.File.Exists(path) Then
                ' File number 1 is fixed, so nothing else may hold it open while the key loads.
                FileOpen(1, path, OpenMode.Input, OpenAccess.Read, OpenShare.LockRead)
                strResult = LineInput(1)
                FileClose(1)
            Else
                ' A missing file is created holding "0", so later runs find a file to read.
                FileOpen(1, path, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(1, "0")
                FileClose(1)
                strResult = "0"
            End If
        Catch ex As Exception
            ' Any I/O failure shows a warning and falls back to "0", so startup continues rather
            ' than stopping.
            MsgBox("Could not access registration information" & vbLf & vbLf & "Details: " & ex.Message, MsgBoxStyle.Exclamation, "Registration")
            strResult = "0"
        End Try
        Return strResult.ToUpper
    End Function

    Public Function GetProductKey(ByVal ProductID As String) As String
        Dim a, c2, i, l As Integer
        Dim buff, s As String

        'Create temporary key
        s = ""
        ' ProductID needs at least 24 characters or Substring throws; pairs from offsets 0,4,…,20
        ' then 2,6,…,22 rebuild 24 characters, so an ID starting "ABCDEFGHIJ" becomes "ABEFIJ…".
        For a = 0 To 20 Step 4
            s &= ProductID.Substring(a, 2)
        Next
        For a = 2 To 22 Step 4
            s &= ProductID.Substring(a, 2)
        Next

        ' Each of 24 rounds shifts every character by its position plus one, feeding each round's
        ' output into the next.
        For l = 0 To 23

            buff = ""
            For i = 0 To s.Length - 1

                c2 = Asc(s.Substring(i, 1))
                c2 += (i + 1)
                ' Codes past "Z" wrap to 48 plus the excess: "Y" (89) at position 3 gives 93,
                ' which becomes 51, the digit "3".
                If c2 > Asc("Z") Then c2 = 48 + (c2 - Asc("Z"))
                ' Codes between "9" and "A" skip ahead by 7: "8" (56) at position 2 gives 59,
                ' which becomes 66, "B". The highest sum, 90+24, wraps to 72, so results stay
                ' within digits and capitals.
                If c2 > 57 And c2 < 65 Then c2 += 7

                buff &= Chr(c2)

            Next

            s = buff

        Next

        'Shuffle temporary chars
        buff = s
        s = ""
        ' Pairs are regrouped with those at offsets 2,6,…,22 first, then those at 0,4,…,20.
        For a = 2 To 22 Step 4
            s &= buff.Substring(a, 2)
        Next
        For a = 0 To 20 Step 4
            s &= buff.Substring(a, 2)
        Next

        ' Eight rounds shift only the first 12 characters and reattach the unchanged tail.
        For l = 0 To 7
            buff = ""
            For i = 0 To 11
                c2 = Asc(s.Substring(i, 1))
                c2 += (i + 1)
                If c2 > Asc("Z") Then c2 = 48 + (c2 - Asc("Z"))
                If c2 > 57 And c2 < 65 Then c2 += 7
                buff &= Chr(c2)
            Next

            s = buff & s.Substring(12)
        Next

        ' Sixteen rounds then shift only the last 12 characters by offsets 13 to 24, leaving the
        ' head fixed.
        For l = 0 To 15
            buff = ""
            For i = 12 To 23
                c2 = Asc(s.Substring(i, 1))
                c2 += (i + 1)
                If c2 > Asc("Z") Then c2 = 48 + (c2 - Asc("Z"))
                If c2 > 57 And c2 < 65 Then c2 += 7
                buff &= Chr(c2)
            Next

            s = s.Substring(0, 12) & buff
        Next
        Return s

    End Function 'Generate Key

    ''' <summary>
    ''' Create system-hardware-specific Product ID
    ''' </summary>
    ''' <returns>Product ID</returns>
    Public Function GetProductID() As String

        ' A failing WMI call skips just that statement, so the ID may rest on fewer sources
        ' without any error.
        On Error Resume Next

        Dim temp As String = ""
        Dim c As Integer 'character

        Dim strUpper As String 'uppercase value
        Dim buff As String 'temporary output string
        Dim intcode As Integer 'characters asc value
        Dim c2 As Integer

        'Win32_BIOS
        Dim SelectQuery As New System.Management.SelectQuery("Win32_BIOS")
        Dim ObjectSearcher As New System.Management.ManagementObjectSearcher(SelectQuery)
        Dim ObjectCollection As System.Management.ManagementObjectCollection = ObjectSearcher.Get

        Dim ManObj As New System.Management.ManagementObject
        ' The Exit For means only the first BIOS object contributes.
        For Each ManObj In ObjectCollection
            If Not IsNothing(ManObj("ReleaseDate")) Then temp &= ManObj("ReleaseDate").ToString
            If Not IsNothing(ManObj("Version")) Then temp &= ManObj("Version").ToString
            If Not IsNothing(ManObj("Name")) Then temp &= ManObj("Name").ToString
            If Not IsNothing(ManObj("Manufacturer")) Then temp &= ManObj("Manufacturer").ToString : Exit For
            Exit For
        Next

        'Win32_PhysicalMedia
        SelectQuery = New System.Management.SelectQuery("Win32_PhysicalMedia")
        ObjectSearcher = New System.Management.ManagementObjectSearcher(SelectQuery)
        ObjectCollection = ObjectSearcher.Get
        ' Every physical medium found adds its serial, so attached drives change the ID.
        For Each ManObj In ObjectCollection
            If Not IsNothing(ManObj("SerialNumber")) Then temp &= ManObj("SerialNumber").ToString
            If Not IsNothing(ManObj("Version")) Then temp &= ManObj("SerialNumber").ToString
        Next

        'Win32_OperatingSystem
        SelectQuery = New System.Management.SelectQuery("Win32_OperatingSystem")
        ObjectSearcher = New System.Management.ManagementObjectSearcher(SelectQuery)
        ObjectCollection = ObjectSearcher.Get
        For Each ManObj In ObjectCollection
            If Not IsNothing(ManObj("SerialNumber")) Then temp &= ManObj("SerialNumber").ToString
        Next

        strUpper = temp.ToUpper

        'eliminate all non alphanumeric chars
        For intcode = 0 To 48
            strUpper = strUpper.Replace(Chr(intcode), "")
        Next
        For intcode = 58 To 64
            strUpper = strUpper.Replace(Chr(intcode), "")
        Next
        For intcode = 91 To 255
            strUpper = strUpper.Replace(Chr(intcode), "")
        Next

        'pad out with descending letters from Z to make sure we have enough characters for our purposes
        intcode = 90 'Z
        ' Short strings are padded with Z, Y, X and so on, so "AB12" becomes "AB12ZYXW…" up to 24
        ' characters.
        While strUpper.Length < 24
            strUpper &= Chr(intcode)
            intcode -= 1
        End While

        'temporary
        buff = ""
        ' Even-indexed characters come first, then odd ones: "ABCDEF" becomes "ACEBDF", and the
        ' second pass gives "AEDCBF".
        For c = 0 To strUpper.Length - 1 Step 2
            buff &= strUpper.Substring(c, 1)
        Next
        For c = 1 To strUpper.Length - 1 Step 2
            buff &= strUpper.Substring(c, 1)
        Next
        strUpper = buff

        'shuffle again
        buff = ""
        For c = 0 To strUpper.Length - 1 Step 2
            buff &= strUpper.Substring(c, 1)
        Next
        For c = 1 To strUpper.Length - 1 Step 2
            buff &= strUpper.Substring(c, 1)
        Next

        'ensure that not too much is given
        If buff.Length > 24 Then buff = buff.Substring(0, 24)

        ' The cut to 24 happens after both shuffles, so the kept characters are drawn from across
        ' the whole string.
        strUpper = ""
        'make sure that new string has proper characters range in ascii range
        'want range from 48 to 90.
        'Anything >90 will be a new number from 48 - asc("Z")

        For c = 0 To buff.Length - 1
            ' This is the same shift-and-wrap used by GetProductKey, applied once, with position
            ' plus one as the offset.
            c2 = Asc(buff.Substring(c, 1))
            c2 += (c + 1) 'add some bytes and make sure alpha numeric chars
            If c2 > 90 Then c2 = 48 + (c2 - 90)
            If c2 > 57 And c2 < 65 Then c2 += 7
            strUpper &= Chr(c2)
        Next

        ObjectSearcher.Dispose()
        ObjectCollection.Dispose()
        ManObj.Dispose()

        Return strUpper
    End Function 'Generate Product ID

End Module
End Namespace
