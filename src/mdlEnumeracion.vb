''' <summary>
''' Numbers the stored placement choices: centred, aligned to a margin, offset from a margin, or
''' offset from the page edge (Libre).
''' </summary>
Module mdlEnumeracion
    Enum Tipo_orientacion_horizontal As Byte
        Centrado = 0
        Alineado_izq_fijo
        Alineado_izq_libre
        Alineado_der_fijo
        Alineado_der_libre
        Libre
    End Enum

    Enum Tipo_orientacion_vertical As Byte
        Centrado = 0
        Margen_sup_fijo
        Margen_sup_libre
        Margen_inf_fijo
        Margen_inf_libre
        Libre
    End Enum
End Module
