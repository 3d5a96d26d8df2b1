' Declares mrowConfigMeiboSort with no members here, with GrapeCity MultiRow types brought into
' scope.
Imports GrapeCity.Win.MultiRow

Public Class mrowConfigMeiboSort

End Class
