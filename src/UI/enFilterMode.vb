Namespace UI

    ''' <summary>
    ''' Each value is one bit so modes combine with Or; Byte leaves room for two more.
    ''' </summary>
    <Flags()> Public Enum enFilterMode As Byte

        Tutti = 0
        TremcardsRifiuto = 1 '//i tre grandi campi di gestione delle schede
        TremcardsMateria = 2
        CalcoliEsenzione = 4
        Classificazioni = 8 '//cestino non direttamente accessibile dalla UI, è il checkbox della query RIfiuti che lo determina
        Cestino = 16
        Guasti = 32
        cnDocumento = TremcardsRifiuto Or TremcardsMateria
        cnRifiuto = TremcardsRifiuto
        cnMateria = TremcardsMateria
        cnCalcolo = CalcoliEsenzione
        cnClassificazione = Classificazioni
        cnDeleted = Cestino
        CER = TremcardsRifiuto
        [ON] = TremcardsMateria
        CL = Classificazioni
        ES = CalcoliEsenzione

    End Enum

End Namespace
