' Wraps printer queries and the printer driver's settings dialog. Get_PrinterInfo asks WMI for the
' installed printers and returns the name, port and online state of one of them.
' ShowPrinterProperties takes DEVMODE copies from a given report document or from a module-level
' PrintDocument. It opens the printer through winspool and shows the driver's document-properties
' dialog. On OK it writes the edited DEVMODE back into those printer settings, and its Finally
' block releases the native handles.
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Runtime.InteropServices
Imports System.Management

Module mdlPrinter

#Region "定数・変数を定義する"

    ''' <summary>印刷用グローバル変数構造体</summary>
    Friend Structure TYP_PRINT
        Dim str状態 As String
        Dim str場所 As String
        Dim str種類 As String
    End Structure

#End Region

#Region "プリンターの状態を取得する"
    ''' <summary>プリンターの状態を取得する</summary>
    ''' <param name="strPrinter">(I )取得するプリンター名</param>
    ''' <returns>状態</returns>
    ''' <remarks></remarks>
    Friend Function Get_PrinterInfo(Optional ByVal strPrinter As String = "") As TYP_PRINT

        ' Each printer found overwrites all three fields. If no name matches, including the
        ' default empty string, the last printer enumerated is returned. If there are no printers,
        ' the structure's strings are Nothing.
        Dim prnInf As TYP_PRINT = Nothing
        Dim oQuery As New ManagementObjectSearcher("Select * from Win32_Printer")
        For Each prnOne As ManagementObject In oQuery.Get
            prnInf.str種類 = prnOne("Name").ToString
            prnInf.str場所 = prnOne("PortName").ToString
            If DirectCast(prnOne("WorkOffline"), Boolean) Then
                prnInf.str状態 = "オフライン"
            Else
                prnInf.str状態 = "準備完了"
            End If
            ' The loop stops once the Name value equals the requested printer, so the returned
            ' fields belong to that printer.
            If prnInf.str種類 = strPrinter Then Exit For
        Next
        Return prnInf

    End Function
#End Region

#Region "プリンタの設定を行うコマンドボタン（DocWindow.ShowPrinterProperties）"

    ''' <summary>
    ''' Declare Auto picks the ANSI or Unicode entry point for the platform, which matches the
    ''' string marshalling of DocumentProperties.
    ''' </summary>
    Friend Declare Auto Function OpenPrinter Lib "winspool.drv" _
    (ByVal pPrinterName As String, _
     ByRef hPrinter As IntPtr, _
     ByVal pDefault As IntPtr) As Boolean

    <DllImport("winspool.drv", EntryPoint:="ClosePrinter", SetLastError:=True)> _
    Friend Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", EntryPoint:="GetPrinter", SetLastError:=True)> _
    Friend Function GetPrinter(ByVal hPrinter As IntPtr, _
     ByVal dwLevel As Integer, _
     ByVal pPrinter As IntPtr, _
     ByVal cbBuf As Integer, _
     ByRef pcbNeeded As Integer) As Boolean
    End Function

    Private Declare Auto Function DocumentProperties Lib "winspool.drv" _
    (ByVal hwnd As IntPtr, _
     ByVal hPrinter As IntPtr, _
     <MarshalAs(UnmanagedType.LPTStr)> ByVal pDeviceName As String, _
     ByVal pDevModeOutput As IntPtr, _
     ByVal pDevModeInput As IntPtr, _
     ByVal fMode As Integer) As Integer

    Private Declare Auto Function GlobalLock Lib "kernel32" (ByVal hmem As IntPtr) As IntPtr
    Private Declare Auto Function GlobalFree Lib "kernel32" (ByVal hmem As IntPtr) As Integer
    Private Declare Auto Function GlobalUnlock Lib "kernel32" (ByVal hMem As IntPtr) As Integer

    Private Const DM_OUT_BUFFER As Short = 2
    Private Const DM_PROMPT As Short = 4
    ''' <summary>
    ''' DM_IN_PROMPT has the same value as DM_PROMPT; the call below adds DM_OUT_BUFFER, DM_PROMPT
    ''' and DM_IN_BUFFER to give 14.
    ''' </summary>
    Private Const DM_IN_PROMPT As Short = 4
    Private Const DM_IN_BUFFER As Short = 8
    ''' <summary>
    ''' This is module-level, so printer changes made without a document stay in this PrintDocument
    ''' across calls.
    ''' </summary>
    Private _PD As New System.Drawing.Printing.PrintDocument           ' PrintDocument生成
    Private _PDAR As GrapeCity.ActiveReports.Document.SectionDocument

    ''' <summary>プリンタの設定を行うコマンドボタン</summary>
    ''' <param name="hwnd">　　ウィンドウのハンドル</param>
    ''' <param name="arDoc">　　GrapeCity.ActiveReports.Document.SectionDocument オブジェクトのインスタンス（省略可）</param>
    ''' <remarks>
    ''' この資料には、プリンタが使用可能かどうかは示されていません。
    ''' （ArDocは、SectionDocumentでPrintDocumentが含まないから、自分で_PD = New PrintDocumentにしないとエラー発生。）
    ''' </remarks>
    Friend Function ShowPrinterProperties(ByVal hwnd As IntPtr, Optional ByRef arDoc As GrapeCity.ActiveReports.Document.SectionDocument = Nothing) As Integer
        Dim ret As Integer
        Dim StrPrt As String
        Dim A_Win32Device As IntPtr
        Dim pHandle As IntPtr
        Dim pS1 As IntPtr             '読込DevMode
        Dim pS2 As IntPtr             '書込DevMode
        Dim pHandleTo As IntPtr       '書込構造体DEVMODE
        Dim bolDoc As Boolean         'ドキュメントの資料があるかどうかを返します。

        bolDoc = Not arDoc Is Nothing

        StrPrt = ""

        If bolDoc Then
            _PDAR = arDoc
            StrPrt = _PDAR.Printer.PrinterName
            pHandle = _PDAR.Printer.PrinterSettings.GetHdevmode(_PDAR.Printer.DefaultPageSettings)
            ' Two separate DEVMODE handles come from the same settings: one is passed as input and
            ' the other receives the edited result.
            pHandleTo = _PDAR.Printer.PrinterSettings.GetHdevmode(_PDAR.Printer.DefaultPageSettings)
        Else
            StrPrt = _PD.PrinterSettings.PrinterName
            pHandle = _PD.PrinterSettings.GetHdevmode(_PD.PrinterSettings.DefaultPageSettings)
            pHandleTo = _PD.PrinterSettings.GetHdevmode(_PD.PrinterSettings.DefaultPageSettings)
        End If

        ' Lock the handle to get the actual pointer to the DEVMODE
        pS1 = GlobalLock(pHandle)
        pS2 = GlobalLock(pHandleTo)

        Try
            'プリンタに接続する。
            ret = OpenPrinter(StrPrt, A_Win32Device, System.IntPtr.Zero)

            ' OpenPrinter's Boolean converts to 0 when it fails, and a zero handle also counts as
            ' failure; Exit Function still runs the Finally block, which frees both handles.
            If ret = 0 Or A_Win32Device.Equals(System.IntPtr.Zero) Then
                ShowPrinterProperties = 0
                Exit Function
            End If

            'プリンタ設定を操作する dialogを開く。
            ret = DocumentProperties(hwnd, A_Win32Device, StrPrt, pS2, pS1, DM_OUT_BUFFER + DM_PROMPT + DM_IN_BUFFER)

            'キャンセルされた場合
            If pHandleTo.Equals(IntPtr.Zero) Then
                ShowPrinterProperties = 0
                Exit Function
            End If

            If ret = 1 Then
                If bolDoc Then
                    _PDAR.Printer.PrinterSettings.SetHdevmode(pS2)
                    'printdocumentのプロパティ変更
                    arDoc.Printer.DefaultPageSettings = _PDAR.Printer.PrinterSettings.DefaultPageSettings
                Else
                    _PD.PrinterSettings.SetHdevmode(pS2)
                End If
            End If

            ' An exception before this line leaves the return value at 0.
            ShowPrinterProperties = ret
        Catch ex As Exception
            'プリンタに関わる原因でエラー
            Exit Function
        Finally
            'Unlock and free the memory.
            GlobalUnlock(pHandle)
            GlobalFree(pHandle)
            GlobalUnlock(pHandleTo)
            GlobalFree(pHandleTo)

            If Not A_Win32Device.Equals(System.IntPtr.Zero) Then
                ClosePrinter(A_Win32Device)
            End If
        End Try

    End Function
#End Region

End Module
