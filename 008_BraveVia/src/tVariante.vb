''' <summary>
''' Variants of the products. optiBase, the variant sold without the maintenance program, is none of
''' the tLogiciel values, so the maintenance program found after an update is started for every product.
''' </summary>
Public Enum tVariante
    optiBase = -1
End Enum
