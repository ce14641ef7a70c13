''' <summary>Puzzles for the tests, 81 digits row by row, 0 for an empty cell.</summary>
Module Puzzles
    ''' <summary>Solved by placements alone.</summary>
    Public Const Easy As String = "530070000600195000098000060800060003400803001700020006060000280000419005000080079"
    Public Const EasySolution As String = "534678912672195348198342567859761423426853791713924856961537284287419635345286179"
    ''' <summary>Easy without its first two givens: two answers.</summary>
    Public Const TwoAnswers As String = "000070000600195000098000060800060003400803001700020006060000280000419005000080079"
    ''' <summary>Needs いずれ (locked candidates) and nothing beyond it.</summary>
    Public Const NeedsIzure As String = "000000283000400009007000000143006000008007000090080030004050700500002400010060050"
    ''' <summary>Needs いずれ and 予約 but no assumption.</summary>
    Public Const NeedsYoyaku As String = "085000000302009000700306500000491700061000000000600302000700906030000004006904100"
    ''' <summary>One answer, found only by assuming.</summary>
    Public Const NeedsAssumption As String = "702000000000096000080073500000057000000034076000800004050000308006000020020310065"
    Public Const NeedsAssumptionSolution As String = "742581693513296487689473512468957231295134876371862954157629348836745129924318765"
    Public Const NeedsIzureSolution As String = "451679283682413579937825146143596827268347915795281634324958761576132498819764352"
End Module
