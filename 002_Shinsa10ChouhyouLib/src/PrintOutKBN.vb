''' <summary>
''' Two selector enums with fixed numeric values: 法人, 個人 and 連結 are 0 to 2, and 完成工事高 and 元請完成工事高
''' are 0 and 1.
''' </summary>
Public Enum enum法人個人連結
    法人 = 0
    個人 = 1
    連結 = 2
End Enum

Public Enum enum完成工事高と元請
    完成工事高 = 0
    元請完成工事高 = 1
End Enum
