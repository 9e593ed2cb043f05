''' <summary>
''' Builds the header text for the .ex3 and .athena outputs and returns it as a string, which the
''' caller writes before appending the data lines. Both functions build into the shared module field
''' ret_Header and reset it first, so each call returns only its own header. The .ex3 header opens
''' with [EX_DATA], lists key=value lines and ends with [EX_BEGIN]; the caller supplies the data and
''' the closing [EX_END].
''' </summary>
Module PublicFunc
    Public EAfactor As Double
    Public BL_Dcryst As Double
    Public ReadFileName As String
    Private ReadBuff As String
    Private ret_Header As String
    Private Header_FileName, Header_Date, Header_Time, Header_Mono, Header_2D, Measure_Mode As String
    Private DataPoints As Integer

    Public Function CreateEx3Header(ByVal AbsAtom As String, ByVal Edge As String) As String
        ' These module fields are cleared on every call, so the date, sample, measure mode,
        ' crystal and 2D entries always come out empty; only the atom and the edge carry input.
        Header_Date = ""
        Header_Time = ""
        Header_FileName = ""
        Measure_Mode = ""
        Header_Mono = ""
        Header_2D = ""

        'Headers====================================================================================================
        ret_Header = ""
        'Header_1
        ret_Header = ret_Header & "[EX_DATA]" & vbCrLf
        ' With both fields empty, this line reads *DATE=[].
        ret_Header = ret_Header & "*DATE=" & Header_Date & "[" & Header_Time & "]" & vbCrLf
        ret_Header = ret_Header & "*EX_SAMPLE=" & Header_FileName & vbCrLf
        ret_Header = ret_Header & "*EX_ATOM=" & Trim(AbsAtom) & vbCrLf
        ret_Header = ret_Header & "*EX_EDGE=" & Trim(Edge) & vbCrLf
        ret_Header = ret_Header & "*EX_COMMENT=" & vbCrLf
        ret_Header = ret_Header & "*EX_GONIO=" & vbCrLf
        ret_Header = ret_Header & "*EX_ATTACHIMENT=" & vbCrLf
        ret_Header = ret_Header & "*EX_TARGET=" & vbCrLf
        ret_Header = ret_Header & "*EX_FILAMENT=" & vbCrLf
        ret_Header = ret_Header & "*EX_MEASURE=" & Trim(Measure_Mode) & vbCrLf
        ret_Header = ret_Header & "*EX_I0_DETECTOR=" & vbCrLf
        ret_Header = ret_Header & "*EX_I_DETECTOR=" & vbCrLf
        ret_Header = ret_Header & "*EX_CRYSTAL= " & Header_Mono & vbCrLf
        ret_Header = ret_Header & "*EX_2D=" & Header_2D & vbCrLf
        ret_Header = ret_Header & "*EX_KV=" & vbCrLf
        ret_Header = ret_Header & "*EX_MA=" & vbCrLf
        ret_Header = ret_Header & "*EX_SLIT_DS=" & vbCrLf
        ret_Header = ret_Header & "*EX_SLIT_RS=" & vbCrLf
        ret_Header = ret_Header & "*EX_SLIT_H=" & vbCrLf
        ret_Header = ret_Header & "*EX_REPEAT=" & vbCrLf
        ret_Header = ret_Header & "*EX_AREA1=" & vbCrLf
        ret_Header = ret_Header & "*EX_AREA2=" & vbCrLf
        ret_Header = ret_Header & "*EX_AREA3=" & vbCrLf
        ret_Header = ret_Header & "*EX_AREA4=" & vbCrLf
        ret_Header = ret_Header & "*EX_AREA5=" & vbCrLf
        ' A blank line separates the key lines from [EX_BEGIN], and after it come the caller's
        ' tab-separated energy and value lines.
        ret_Header = ret_Header & vbCrLf
        ret_Header = ret_Header & "[EX_BEGIN]" & vbCrLf
        Return ret_Header
    End Function

    ''' <summary>
    ''' Two lines beginning with # label the columns energy and xmu, in the order Form2 writes them.
    ''' </summary>
    Public Function CreateAthenaHeader() As String
        ret_Header = ""
        ret_Header = ret_Header & "#---------------------------------------------------------------------" & vbCrLf
        ret_Header = ret_Header & "#     energy          xmu        " & vbCrLf
        Return ret_Header

    End Function
End Module
