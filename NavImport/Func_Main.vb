''' <summary>
''' Colour helper of the DXF export.
''' </summary>
Module Func_Main

    ''' <summary>The colour's 24-bit RGB value (red in the high byte), as AciColor.FromTrueColor takes it.</summary>
    Public Function ToRgb(col As Color) As Integer
        Return (CInt(col.R) << 16) Or (CInt(col.G) << 8) Or col.B
    End Function

End Module
