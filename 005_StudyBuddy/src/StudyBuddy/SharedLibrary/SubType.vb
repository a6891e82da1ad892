' Names one constant per wizard event or apply-button handler; values run from 0 to 7 in
' declaration order.
Imports System

Namespace StudyBuddy.SharedLibrary
    Public Enum SubType
        WizardLanguages_Show
        WizardSelect_Enter
        btnApplyLanguage_Click
        btnApplyRegion_Click
        btnApplyType_Click
        btnApplyCategory_Click
        btnApplyGradeLevel_Click
        btnApplyKeywords_Click
    End Enum
End Namespace
