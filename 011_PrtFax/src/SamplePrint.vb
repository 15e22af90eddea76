''' <summary>
''' Prints one page through Win32 GDI calls declared in this module. PROC_SamplePrint opens a
''' printer device context by a fixed name, wraps its drawing in StartDoc/StartPage and
''' EndPage/EndDoc, and releases the DC through PRN_DelSFCSPrinterDc on every exit once the DC
''' exists. Between those calls it creates four fonts and two pens and draws a right-aligned date, a
''' centered banner between two rules, a centered one-line message, and a bordered box holding the
''' caller's text. It then puts the DC's original font and pen back before deleting what it created.
''' Handles travel as 32-bit Integer, and D_DEF switches in the structures and the RECT form of
''' FillRect.
''' </summary>
Module SamplePrint

#Const D_DEF = 1

#If D_DEF Then
    ''' <summary>
    ''' Field order and types must match the native layout, because these structures are marshaled
    ''' by position.
    ''' </summary>
    Public Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure

    ''' <summary>
    ''' Fields run left, top, right, bottom, which is the order DrawText and FillRect read.
    ''' </summary>
    Public Structure RECT
        Dim Left_Renamed As Integer
        Dim Top As Integer
        Dim Right_Renamed As Integer
        Dim Bottom As Integer
    End Structure

    ''' <summary>
    ''' Three fields only; cbSize is set to 12, which is one Integer plus two 32-bit string
    ''' pointers. A Nothing lpszOutput leaves output on the device.
    ''' </summary>
    Public Structure DOCINFO
        Dim cbSize As Integer
        Dim lpszDocName As String
        Dim lpszOutput As String
    End Structure

    ''' <summary>
    ''' Eleven Integers followed by nine Bytes, matching the ANSI text-metric layout that
    ''' GetTextMetricsA fills.
    ''' </summary>
    Public Structure TEXTMETRIC
        Dim tmHeight As Integer
        Dim tmAscent As Integer
        Dim tmDescent As Integer
        Dim tmInternalLeading As Integer
        Dim tmExternalLeading As Integer
        Dim tmAveCharWidth As Integer
        Dim tmMaxCharWidth As Integer
        Dim tmWeight As Integer
        Dim tmOverhang As Integer
        Dim tmDigitizedAspectX As Integer
        Dim tmDigitizedAspectY As Integer
        Dim tmFirstChar As Byte
        Dim tmLastChar As Byte
        Dim tmDefaultChar As Byte
        Dim tmBreakChar As Byte
        Dim tmItalic As Byte
        Dim tmUnderlined As Byte
        Dim tmStruckOut As Byte
        Dim tmPitchAndFamily As Byte
        Dim tmCharSet As Byte
    End Structure
#End If

    ''' <summary>
    ''' lpszOutput is an Integer so that 0 can be passed as a null pointer.
    ''' </summary>
    Public Declare Function CreateDC Lib "gdi32.dll" Alias "CreateDCA" (ByVal lpszDriver As String, ByVal lpszDevice As String, ByVal lpszOutput As Integer, ByVal lpInitData As IntPtr) As Integer
    Public Declare Function DeleteDC Lib "gdi32.dll" (ByVal hdc As Integer) As Integer
    Public Declare Function StartDoc Lib "gdi32" Alias "StartDocA" (ByVal hdc As Integer, ByRef lpdi As DOCINFO) As Integer
    Public Declare Function StartPage Lib "gdi32" (ByVal hdc As Integer) As Integer
    Public Declare Function EndPage Lib "gdi32" (ByVal hdc As Integer) As Integer
    Public Declare Function EndDoc Lib "gdi32" (ByVal hdc As Integer) As Integer
    Public Declare Function AbortDoc Lib "gdi32" (ByVal hdc As Integer) As Integer
    Public Declare Function TextOut Lib "gdi32" Alias "TextOutA" (ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal lpString As String, ByVal nCount As Integer) As Integer
    ''' <summary>
    ''' Passing the RECT ByRef lets DrawText write back into it, for example with DT_CALCRECT.
    ''' </summary>
    Public Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As Integer, ByVal lpStr As String, ByVal nCount As Integer, ByRef lpRect As RECT, ByVal wFormat As Integer) As Integer

    ''' <summary>
    ''' pLastPoint is an Integer so that 0 can be passed, meaning the previous position is not
    ''' returned.
    ''' </summary>
    Public Declare Function MoveToEx Lib "gdi32" (ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal pLastPoint As Integer) As Integer
    Public Declare Function LineTo Lib "gdi32" (ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer) As Integer
    Public Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As Integer
    Public Declare Function SelectObject Lib "gdi32" (ByVal hdc As Integer, ByVal hObject As Integer) As Integer
#If D_DEF Then
    Public Declare Function FillRect Lib "user32" (ByVal hdc As Integer, ByRef lpRect As RECT, ByVal hBrush As Integer) As Integer
#Else
    Public Declare Function FillRect Lib "user32" (ByVal hdc As Integer, ByVal lpRect As Integer, ByVal hBrush As Integer) As Integer
#End If

    Public Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer

    Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer

    ' APIs to get the line spacing of a specified font.
    Public Declare Function GetTextMetrics Lib "gdi32" Alias "GetTextMetricsA" (ByVal hdc As Integer, ByRef lpMetrics As TEXTMETRIC) As Integer
    ''' <summary>
    ''' The fourteen arguments follow CreateFontA's order, and the last one is the face name. The
    ''' result is a font handle that the caller must delete.
    ''' </summary>
    Public Declare Function CreateFont Lib "gdi32" Alias "CreateFontA" (ByVal H As Integer, ByVal W As Integer, ByVal E As Integer, ByVal O As Integer, ByVal p4 As Integer, ByVal i As Integer, ByVal u As Integer, ByVal S As Integer, ByVal C As Integer, ByVal OP As Integer, ByVal CP As Integer, ByVal Q As Integer, ByVal PAF As Integer, ByVal F As String) As Integer
    ''' <summary>
    ''' Computes nNumber * nNumerator / nDenominator with a 64-bit intermediate result, then rounds.
    ''' </summary>
    Public Declare Function MulDiv Lib "kernel32" (ByVal nNumber As Integer, ByVal nNumerator As Integer, ByVal nDenominator As Integer) As Integer

    Public Declare Function CreatePen Lib "gdi32.dll" (ByVal fnPenStyle As Integer, ByVal nWidth As Integer, ByVal crColor As Integer) As Integer

    ''' <summary>
    ''' These are bit flags combined with Or. DT_TOP and DT_LEFT are 0, so they only document the
    ''' default.
    ''' </summary>
    Public Const DT_TOP As Short = 0
    Public Const DT_LEFT As Short = 0
    Public Const DT_CENTER As Short = 1
    Public Const DT_RIGHT As Short = 2
    Public Const DT_VCENTER As Short = 4
    Public Const DT_BOTTOM As Short = 8
    Public Const DT_WORDBREAK As Short = 16
    Public Const DT_SINGLELINE As Short = 32
    Public Const DT_EXPANDTABS As Short = 64
    Public Const DT_TABSTOP As Short = 128
    Public Const DT_NOCLIP As Short = 256
    Public Const DT_EXTERNALLEADING As Short = 512
    Public Const DT_CALCRECT As Short = 1024
    Public Const DT_NOPREFIX As Short = 2048
    Public Const DT_INTERNAL As Short = 4096

    ''' <summary>
    ''' Index values for GetDeviceCaps.
    ''' </summary>
    Public Const PHYSICALWIDTH As Short = 110
    Public Const PHYSICALHEIGHT As Short = 111
    Public Const PHYSICALOFFSETX As Short = 112
    Public Const PHYSICALOFFSETY As Short = 113
    Public Const SCALINGFACTORX As Short = 114
    Public Const SCALINGFACTORY As Short = 115

    Const FW_DONTCARE As Short = 0
    Const FW_THIN As Short = 100
    Const FW_EXTRALIGHT As Short = 200
    Const FW_LIGHT As Short = 300
    Const FW_NORMAL As Short = 400
    Const FW_MEDIUM As Short = 500
    Const FW_SEMIBOLD As Short = 600
    Const FW_BOLD As Short = 700
    Const FW_EXTRABOLD As Short = 800
    Const FW_HEAVY As Short = 900
    Const FW_BLACK As Short = 900
    Const FW_DEMIBOLD As Short = 600
    Const FW_REGULAR As Short = 400
    Const FW_ULTRABOLD As Short = 800
    Const FW_ULTRALIGHT As Short = 200
    Const ANSI_CHARSET As Short = 0
    Const DEFAULT_CHARSET As Short = 1
    Const SYMBOL_CHARSET As Short = 2
    Const SHIFTJIS_CHARSET As Short = 128
    Const HANGEUL_CHARSET As Short = 129
    Const CHINESEBIG5_CHARSET As Short = 136
    Const OEM_CHARSET As Short = 255
    Const OUT_CHARACTER_PRECIS As Short = 2
    Const OUT_DEFAULT_PRECIS As Short = 0
    Const OUT_DEVICE_PRECIS As Short = 5
    Const CLIP_DEFAULT_PRECIS As Short = 0
    Const CLIP_CHARACTER_PRECIS As Short = 1
    Const CLIP_STROKE_PRECIS As Short = 2
    Const DEFAULT_QUALITY As Short = 0
    Const DRAFT_QUALITY As Short = 1
    Const PROOF_QUALITY As Short = 2
    Public Const DEFAULT_PITCH As Short = 0
    Public Const FIXED_PITCH As Short = 1
    Public Const VARIABLE_PITCH As Short = 2
    Public Const TRUETYPE_FONTTYPE As Short = &H4
    ''' <summary>
    ''' Family values are multiples of 16, so they sit above the pitch bits. For example,
    ''' FIXED_PITCH Or FF_ROMAN = 1 Or 16 = 17.
    ''' </summary>
    Public Const FF_DECORATIVE As Short = (5 * 16)
    Public Const FF_DONTCARE As Short = (0 * 16)
    Public Const FF_MODERN As Short = (3 * 16)
    Public Const FF_ROMAN As Short = (1 * 16)
    Public Const FF_SCRIPT As Short = (4 * 16)
    Public Const FF_SWISS As Short = (2 * 16)
    'Note: Family names are defined by the logical font mapper.

    Const OPAQUE As Short = 2
    Const TRANSPARENT As Short = 1
    Public Const LOGPIXELSX As Short = 88 ' Logical pixels/inch in X
    Public Const LOGPIXELSY As Short = 90 ' Logical pixels/inch in Y
    Const PS_SOLID As Short = 0
    Const PS_DASH As Short = 1       '/* -------  */
    Const PS_DOT As Short = 2        '/* .......  */
    Const PS_DASHDOT As Short = 3    '/* _._._._  */
    Const PS_DASHDOTDOT As Short = 4 '/* _.._.._  */
    Const PS_NULL As Short = 5
    Const PS_INSIDEFRAME As Short = 6

    ''' <summary>
    ''' CreateDC opens the device by this exact name, so it must match the installed printer's name.
    ''' </summary>
    Const SFCSPRT_PRINTERNAME As String = "TALVINO STARFAX 17"

    ''' <summary>
    ''' Returns the DC handle, or 0 if CreateDC fails. The empty driver string leaves the device
    ''' name as the only selector, and the caller owns the handle.
    ''' </summary>
    Public Function PRN_GetSFCSPrinterDc() As Integer
        Dim ret As Integer

        Dim szDriver As String, szDevice As String
        szDriver = "" : szDevice = SFCSPRT_PRINTERNAME
        ret = CreateDC(szDriver, szDevice, 0, IntPtr.Zero)
        PRN_GetSFCSPrinterDc = ret
    End Function

    ''' <summary>
    ''' The return value of DeleteDC is ignored, and hdc keeps its old value, so the handle must not
    ''' be used after this call.
    ''' </summary>
    Public Sub PRN_DelSFCSPrinterDc(ByRef hdc As Integer)
        Dim ret As Integer

        ret = DeleteDC(hdc)
    End Sub

    ''' <summary>
    ''' strText is drawn word-wrapped inside the body box. Text that does not fit is clipped,
    ''' because DT_NOCLIP is not set.
    ''' </summary>
    Public Sub PROC_SamplePrint(ByRef strText As String)
        Dim hdc As Integer
        Dim doc As DOCINFO
        Dim hFont, hFontOld As Integer
        Dim XHFont As Integer, hFontA1 As Integer, hFontA2 As Integer
        Dim st As Integer, hPenOld As Integer
        Dim hPen As Integer, hPen2 As Integer

        Dim rcDateTime As RECT, rcTitle As RECT, rcBody1 As RECT, rcBody2 As RECT
        Dim strDateTime As String

        hdc = PRN_GetSFCSPrinterDc()
        ' A return of 0 from CreateDC means no printer DC, so nothing is printed.
        If hdc = 0 Then Exit Sub

        hFont = 0
        XHFont = 0 : hFontA1 = 0 : hFontA2 = 0

        ' 12 bytes covers this three-field DOCINFO.
        doc.cbSize = 12
        doc.lpszDocName = "PrtSample"

        'start a new printing job

        If StartDoc(hdc, doc) <= 0 Then
            ' No fonts or pens exist yet at this point, so deleting the DC is the only cleanup
            ' needed.
            PRN_DelSFCSPrinterDc(hdc)
            Exit Sub
        End If

        'start a new page
        If StartPage(hdc) <= 0 Then
            'handle error...
            AbortDoc(hdc)

            PRN_DelSFCSPrinterDc(hdc)
            Exit Sub
        End If

        ' Create font
        XHFont = CreateFont(-24, 0, 0, 0, FW_SEMIBOLD, 0, 0, 0, SHIFTJIS_CHARSET, 0, 0, PROOF_QUALITY, FIXED_PITCH Or FF_ROMAN, "ＭＳ ゴシック")
        ' Create font
        hFontA1 = CreateFont(-72, 0, 0, 0, FW_BOLD, 0, 0, 0, SHIFTJIS_CHARSET, 0, 0, PROOF_QUALITY, FIXED_PITCH Or FF_ROMAN, "ＭＳ ゴシック")
        ' Fonts are created only after the page has started, so the early exits above have nothing
        ' to delete. Negative heights request character height in device units: 72, 48, 36 and 24
        ' for the heading, title, body and date.
        hFontA2 = CreateFont(-48, 0, 0, 0, FW_SEMIBOLD, 0, 0, 0, SHIFTJIS_CHARSET, 0, 0, PROOF_QUALITY, FIXED_PITCH Or FF_ROMAN, "ＭＳ ゴシック")
        ' FW_DONTCARE lets the font mapper choose the default weight.
        hFont = CreateFont(-36, 0, 0, 0, FW_DONTCARE, 0, 0, 0, SHIFTJIS_CHARSET, 0, 0, PROOF_QUALITY, FIXED_PITCH Or FF_ROMAN, "ＭＳ ゴシック")

        ' Pen widths are 8 and 4 device units; the thicker pen draws the banner rules and the
        ' thinner one draws the body box.
        hPen = CreatePen(PS_SOLID, 2 * 4, RGB(0, 0, 0))
        hPen2 = CreatePen(PS_SOLID, 1 * 4, RGB(0, 0, 0))

        ' Output
        rcDateTime.Top = 50
        ' The date area is 30 units tall, which fits the 24-unit date font.
        rcDateTime.Bottom = 80
        rcDateTime.Left_Renamed = 1010
        rcDateTime.Right_Renamed = 1510

        ' The banner band spans 90 to 190, and its top and bottom edges are reused as the two rule
        ' lines.
        rcBody2.Top = 90
        rcBody2.Bottom = 190
        rcBody2.Left_Renamed = 10
        rcBody2.Right_Renamed = 1510

        rcTitle.Top = 200
        rcTitle.Bottom = 400
        rcTitle.Left_Renamed = 20
        rcTitle.Right_Renamed = 1500

        rcBody1.Top = 410
        rcBody1.Bottom = 1210
        rcBody1.Left_Renamed = 30
        rcBody1.Right_Renamed = 1490

        ' Year, month and day are each formatted from Now and joined with a character after each
        ' part.
        strDateTime = Format(Now(), "yyyy") & "年" & Format(Now(), "MM") & "月" & Format(Now(), "dd") & "日"
        ' The first SelectObject returns the DC's original font, which is restored at the end so
        ' the created fonts are not still selected when they are deleted.
        hFontOld = SelectObject(hdc, XHFont)
        DrawText(hdc, strDateTime, -1, rcDateTime, DT_RIGHT Or DT_WORDBREAK Or DT_SINGLELINE Or DT_NOPREFIX)
        st = SelectObject(hdc, hFontA1)
        ' A count of -1 makes DrawText measure a null-terminated string. The fixed counts here and
        ' in the next text call are ANSI byte lengths: 10 covers five double-byte characters, and
        ' 51 is 7 single-byte plus 22 double-byte characters. Editing either literal means
        ' updating its count. DT_VCENTER takes effect only together with DT_SINGLELINE.
        DrawText(hdc, "ＦＡＸ原稿", 10, rcBody2, DT_CENTER Or DT_VCENTER Or DT_WORDBREAK Or DT_SINGLELINE Or DT_NOPREFIX)

        ' hPenOld keeps the DC's original pen and must not be overwritten, while st is reused for
        ' discarded return values.
        hPenOld = SelectObject(hdc, hPen)
        ' Each MoveToEx/LineTo pair draws one horizontal rule across the banner width.
        Call MoveToEx(hdc, rcBody2.Left_Renamed, rcBody2.Top, 0)
        Call LineTo(hdc, rcBody2.Right_Renamed, rcBody2.Top)
        Call MoveToEx(hdc, rcBody2.Left_Renamed, rcBody2.Bottom, 0)
        Call LineTo(hdc, rcBody2.Right_Renamed, rcBody2.Bottom)

        st = SelectObject(hdc, hFontA2)
        DrawText(hdc, "STARFAXをご検討いただき、誠にありがとうございます。", 51, rcTitle, DT_CENTER Or DT_VCENTER Or DT_WORDBREAK Or DT_SINGLELINE Or DT_NOPREFIX)
        ' The pen returned here is hPen, not the original, so hPenOld stays the pen to restore.
        st = SelectObject(hdc, hPen2)
        ' Four LineTo calls after one MoveToEx trace the closed border of the body box.
        Call MoveToEx(hdc, rcBody1.Left_Renamed, rcBody1.Top, 0)
        Call LineTo(hdc, rcBody1.Right_Renamed, rcBody1.Top)
        Call LineTo(hdc, rcBody1.Right_Renamed, rcBody1.Bottom)
        Call LineTo(hdc, rcBody1.Left_Renamed, rcBody1.Bottom)
        Call LineTo(hdc, rcBody1.Left_Renamed, rcBody1.Top)

        ' Insetting 20 units on each side keeps the body text clear of the border, leaving 50 to
        ' 1470 across and 430 to 1190 down.
        rcBody1.Top += 20
        rcBody1.Bottom -= 20
        rcBody1.Left_Renamed += 20
        rcBody1.Right_Renamed -= 20
        st = SelectObject(hdc, hFont)
        DrawText(hdc, strText, -1, rcBody1, DT_LEFT Or DT_WORDBREAK Or DT_NOPREFIX)


        ' Delete font
        st = SelectObject(hdc, hFontOld)
        st = DeleteObject(XHFont)
        st = DeleteObject(hFontA1)
        st = DeleteObject(hFontA2)
        st = DeleteObject(hFont)

        ' Pen
        st = SelectObject(hdc, hPenOld)
        st = DeleteObject(hPen)
        st = DeleteObject(hPen2)

        'end the page
        EndPage(hdc)

        'end the document
        'abort the document by calling AbortDoc(hdc)
        EndDoc(hdc)

        ' EndPage and EndDoc results are not checked; the DC is released regardless.
        PRN_DelSFCSPrinterDc(hdc)
    End Sub

End Module
