' Names the steps of a classification sequence as Byte values; steps 1 to 6 run in order, and 10
' stands outside that sequence.
Namespace UI

    Public Enum enPassoTipo As Byte
        P0NonSpecificato = 0
        P1BisognaScegliereCER = 1
        P2BisognaScegliereStatoFisico = 2
        P3BisognaScegliereCP = 3
        P4BisognaScegliereClasse = 4
        P5BisognaScegliereONU = 5
        P6ClassificazioneFinita = 6
        P10ScelteCPSecondarie = 10
        ''' <summary>
        ''' These aliases reuse existing step values, so each compares equal to the step it names.
        ''' </summary>
        P3SceltaFisico = P3BisognaScegliereCP
        P4ClassiPrincipali = P4BisognaScegliereClasse
        P5DefinizioneONU = P5BisognaScegliereONU
    End Enum

End Namespace
