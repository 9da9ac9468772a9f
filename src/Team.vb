''' <summary>
''' Stores one team's base ratings, league record, money and match settings, and derives effective
''' ratings and points each time they are read. The attack, center and defend getters add a tactics
''' bonus to the rating matching Tactics, and a home bonus to all three when HomeBonus is set. The
''' underscore fields therefore hold base values, which purchases raise directly.
''' </summary>
Public Class Team
    Public TeamName As String = "Team"
    'команда
    Public Num As Integer
    Public pAttack_ As Integer = 0
    'параметры
    Public pCenter_ As Integer = 0
    Public pDefend_ As Integer = 0
    Public pKeeper As Integer = 0
    Public pTraining As Integer = 0
    Public Speed As Integer = 0


    Public Property pAttack() As Integer
        Get
            Dim BonusAttack As Integer = 0
            ' Int floors the percentage and then 1 is added: base 50 with TacticsBonus 25 gives
            ' Int(12.5)+1 = 13, so the chosen rating gains at least 1 even from 0.
            If Tactics = 1 Then BonusAttack = Int(pAttack_ / 100 * TacticsBonus) + 1
            ' The home bonus stacks on the tactics bonus: base 50 with HomeBonusCount 10 adds
            ' Int(5)+1 = 6, making 69 under the attack tactic.
            If HomeBonus = True Then BonusAttack += Int(pAttack_ / 100 * HomeBonusCount) + 1
            Return pAttack_ + BonusAttack
        End Get
        Set(ByVal Value As Integer)
            pAttack_ = Value
        End Set
    End Property

    Public Property pCenter() As Integer
        Get
            Dim BonusCenter As Integer = 0
            If Tactics = 2 Then BonusCenter = Int(pCenter_ / 100 * TacticsBonus) + 1
            If HomeBonus = True Then BonusCenter += Int(pCenter_ / 100 * HomeBonusCount) + 1
            Return pCenter_ + BonusCenter
        End Get
        Set(ByVal Value As Integer)
            pCenter_ = Value
        End Set
    End Property

    Public Property pDefend() As Integer
        Get
            Dim BonusDef As Integer = 0
            If Tactics = 3 Then BonusDef = Int(pDefend_ / 100 * TacticsBonus) + 1
            If HomeBonus = True Then BonusDef += Int(pDefend_ / 100 * HomeBonusCount) + 1
            Return pDefend_ + BonusDef
        End Get
        Set(ByVal Value As Integer)
            pDefend_ = Value
        End Set
    End Property
    Private Goods As String
    Public Property GoodsProp() As String
        Get
            ' Recomputed from the effective ratings on every read, so a value set through the
            ' property does not survive the next read.
            Goods = ((pAttack + pDefend + pKeeper + pCenter + pTraining + Speed) / 3)
            Return Goods
        End Get
        Set(ByVal Value As String)
            Goods = Value
        End Set
    End Property

    Public points_ As Integer = 0
    Public Property points() As String
        Get
            ' Three points per win and one per draw, recomputed on each read. Losses add nothing.
            points_ = (Draws + Wins * 3)
            Return points_
        End Get
        Set(ByVal Value As String)
            points_ = Value
        End Set
    End Property

    Public DPoints As Integer = 0
    Public ReservPoints As Integer = 0

    Public Sub dublicating()
        DPoints = (points)
    End Sub

    Public FlagN As Integer = 0
    ''' <summary>
    ''' 1 is attack, 2 is center and 3 is defend. Any other value gives no tactics bonus.
    ''' </summary>
    Public Tactics As Integer = 2
    Public HomeBonus As Boolean = False
    Public TacticsBonus As Integer = 25
    Public HomeBonusCount As Integer = 10
    Public nGoalsOut As Integer = 0
    Public nGoalsIn As Integer = 0

    Public Money As Double = 0
    Public Wins As Integer = 0
    Public Loses As Integer = 0
    Public Draws As Integer = 0

End Class
