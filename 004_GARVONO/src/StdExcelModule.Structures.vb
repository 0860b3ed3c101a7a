' Holds plan settings in value-type structures: measurement device entries, axis entries with
' device type, output and instruction file names, mark settings and start-position flags.
Partial Module StdExcelModule

    Public Structure PLAN_PARAM
        Dim type As Short
        Dim MTsCount As Short
        <VBFixedArray(31)> Dim MT() As INST_DEV_MEAS
        Dim AxesCount As Short
        <VBFixedArray(256)> Dim Axis() As INST_DEV
        Dim ExcelFileName As String
        Dim CsvFileName As String
        Dim Comment As String
        Dim InstructionFileName As String
        Dim MultiSheet As Boolean
        Dim ReturnToStartPosition As Boolean
        Dim MarkDevice As Short
        Dim MarkString As String
        Dim NoMarkString As String
        Dim MarkRead As Boolean
        Dim ClearStartPosFlg As Boolean

        ''' <summary>
        ''' The fixed-array attributes only describe sizes, so MT and Axis stay Nothing until this
        ''' runs; it allocates 32 and 257 elements and discards any earlier contents.
        ''' </summary>
        Public Sub Initialize()
            ReDim Me.MT(31)
            ReDim Me.Axis(256)
        End Sub
    End Structure

    Public Structure INST_DEV
        Dim DevIx As Short
        Dim EnvIx As Short
        Dim AxisIx As Short
        Dim DevType As Short
    End Structure

    Public Structure INST_DEV_MEAS
        Dim DevIx As Short
        Dim EnvIx As Short
    End Structure

    Public Structure USABLE_MEAS_T
        Dim Idx As Short
        Dim UsedFlg As Boolean
    End Structure


End Module
