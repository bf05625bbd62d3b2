''' <summary>
''' Keeps one shared table from diagnosis code to French label and fills it from one of two built-in
''' lists. The "referentielDiagnostic" setting picks the list: "DSM5" selects the 234-entry list and
''' any other value selects the 404-entry list. Until a loader has run, the table is empty and every
''' Desease call returns "Non spécifié". Each loader clears the table and refills it, so a numeric
''' code means whatever the last-loaded list says. Desease trims the code, looks it up, and cuts
''' labels longer than 70 characters down to 70 for display.
''' </summary>
Public Class DSM
    ''' <summary>
    ''' Public and shared, so one table serves the whole process and any code can read or change it.
    ''' Keys are the plain decimal strings "1", "2", and so on, with no padding or spaces. Each
    ''' loader replaces the whole table rather than merging into it, so the meaning of a key depends
    ''' on which loader ran last.
    ''' </summary>
    Public Shared DSM_Dic As New Generic.Dictionary(Of String, String)

    ''' <summary>
    ''' Turns a code into display text. Only space characters are trimmed from both ends, so " 12 "
    ''' finds key "12", but "012", "1 2" or a code ending in a tab miss and get the fallback. Labels
    ''' of up to 70 characters come back unchanged. Longer ones become their first 67 characters
    ''' plus "...", so the result is never longer than 70.
    ''' </summary>
    Public Shared Function Desease(code As String) As String
        ' A single Try gives every failure the same answer. A Nothing code makes Trim throw. A
        ' code missing from the table makes the indexer throw KeyNotFoundException. With an empty
        ' table, because no loader has run yet, every code fails. None of these exceptions reaches
        ' the caller.
        Try
            ' The test is strictly greater than 70, so a label of exactly 70 characters is
            ' returned whole. The trimmed code is looked up again on each following line rather
            ' than being kept in a local variable.
            If DSM_Dic(code.Trim(" "c)).Length > 70 Then
                ' Example with DSM5 key "31": its label has 82 characters. Substring keeps
                ' characters 0 to 66, which end in "autre trouble psych", and adding "..." gives
                ' 67 + 3 = 70. The cut falls at a fixed position, so it can land mid-word or just
                ' after a space.
                Return DSM_Dic(code.Trim(" "c)).Substring(0, 67) + "..."
            End If
            ' Reached for labels of 70 characters or fewer, which are returned exactly as stored.
            ' For example, DSM5 key "25" has a 53-character label and comes back complete.
            Return DSM_Dic(code.Trim(" "c))
        Catch ex As Exception
            ' Also returned for codes that exist only in the other list. For example, "300" gets
            ' this text while the DSM5 list (keys 1 to 234) is loaded, but it has a label when the
            ' DSM4 list is loaded.
            Return "Non spécifié"
        End Try
    End Function

    ''' <summary>
    ''' Runs one loader based on the setting, then writes a log line naming the referential it
    ''' chose. Both branches return True whatever the loader reports, so the result does not say
    ''' whether the table was actually filled.
    ''' </summary>
    Public Shared Function loadDSM_Dic() As Boolean
        'DSM5 
        If settings.GetValue_settings("referentielDiagnostic") = "DSM5" Then
            ' Taken only when the setting equals "DSM5"; every other value goes to the DSM4 list.
            ' If this loader throws, the exception leaves this method before the log call and
            ' before Return, and the table keeps only the entries added before the failure.
            loadDSM5_Dic()
            ' Written after loading, so the log records the referential that is now in the table,
            ' not just the one requested.
            ClassVelriNix.log("Chargement du DSM V")
            ' Returned without looking at loadDSM5_Dic's own result. That loader returns True
            ' whenever it finishes, so this adds no information.
            Return True
        Else
            ' loadDSM4_Dic catches its own errors, shows a message box and returns False. That
            ' False is dropped here, and the table may then hold only part of the list.
            loadDSM4_Dic()
            ' Runs after loadDSM4_Dic returns, whether it succeeded or not, so this line is logged
            ' even when the load showed an error box.
            ClassVelriNix.log("Chartement du DSM IV")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills the table with the DSM5 list: 234 entries with keys "1" to "234" in order. There is no
    ''' Try, so an exception from Add propagates to the caller, with the table holding only the
    ''' entries added before the failure. One such exception is ArgumentException for a key that is
    ''' already present. When the method finishes it always returns True.
    ''' </summary>
    Public Shared Function loadDSM5_Dic() As Boolean
        ' Clearing first is what allows this method to run again, or to run after the DSM4 list
        ' was loaded. Without it, the Add for key "1" would throw ArgumentException because that
        ' key would already be present.
        DSM_Dic.Clear()
        'Handicaps intellectuels
        DSM_Dic.Add("1", "Handicaps intellectuels")
        'Troubles de la communication
        DSM_Dic.Add("2", "Trouble de la phonation")
        ' The section comments only group the entries; the keys run straight through the list
        ' without gaps. Inserting an entry mid-list would shift every later key, so a code saved
        ' under the old numbering would then show a different label.
        DSM_Dic.Add("3", "Trouble de la fluidité verbale (bégaiement)")
        DSM_Dic.Add("4", "Trouble de la communication sociale (pragmatique)")
        DSM_Dic.Add("5", "Troubles de la communication non spécifié")
        'Troubles du spectre de l’autisme
        DSM_Dic.Add("6", "Trouble du spectre de l’autisme")
        'Trouble déficitaire de l’attention/hyperactivité
        DSM_Dic.Add("7", "Déficit de l’attention/hyperactivité")
        'Troubles spécifiques des apprentissages
        DSM_Dic.Add("8", "Trouble spécifique des apprentissage")
        'Trouble développemental de la coordination
        DSM_Dic.Add("9", "Trouble développemental de la coordination")
        'Troubles moteurs stéréotypés
        DSM_Dic.Add("10", "Mouvements stéréotypés")
        'Troubles tiques
        DSM_Dic.Add("11", "Tics moteurs ou vocaux persistants (chronique)")
        ' Keys are compared as exact strings. Desease trims its argument, but a key written here
        ' with a space inside or around it could never be matched by a trimmed code.
        DSM_Dic.Add("12", "Autres tics spécifiés")
        DSM_Dic.Add("13", "Tics provisoires")
        'Autre trouble neurodéveloppemental
        DSM_Dic.Add("14", "Autre trouble neurodéveloppemental spécifié")
        DSM_Dic.Add("15", "Autre trouble neurodéveloppemental non spécifié")
        'Syndrome de Gilles de la Tourette
        DSM_Dic.Add("16", "Syndrome de Gilles de la Tourette")
        'Trouble schizophinique
        'Trouble psychotique
        'Personnalité schizotypique
        DSM_Dic.Add("17", "Personnalité schizotypique")
        'Trouble délirant
        DSM_Dic.Add("18", "Trouble délirant")
        'Trouble psychotique bref 
        DSM_Dic.Add("19", "Trouble psychotique bref")
        'Trouble schizophrénique 
        DSM_Dic.Add("20", "Trouble schizophréniforme")
        'Schizophrénie 
        DSM_Dic.Add("21", "Schizophrénie")
        'Trouble schizoaffectif
        DSM_Dic.Add("22", "Trouble schizoaffectif type bipolaire")
        DSM_Dic.Add("23", "Trouble schizoaffectif type dépressif")
        'Trouble psychotique induit par une substance ou un médicament
        DSM_Dic.Add("24", "Trouble psychotique induit par une substance ou un médicament")
        'Trouble psychotique dû à une autre affection médicale 
        DSM_Dic.Add("25", "Trouble psychotique dû à une autre affection médicale")
        ' Key "26" has 75 characters, so Desease shows it cut to "…avec idées dé..." (67 + 3 =
        ' 70).
        DSM_Dic.Add("26", "Trouble psychotique dû à une autre affection médicale avec idées délirantes")
        ' Key "27" has 73 characters and shows as "…avec hallucin...". It still differs from key
        ' "26" after cutting because the two labels part before character 67.
        DSM_Dic.Add("27", "Trouble psychotique dû à une autre affection médicale avec hallucinations")
        'Catatonie
        DSM_Dic.Add("28", "Catatonie associée à un autre trouble mental")
        DSM_Dic.Add("29", "Trouble catatonique dû à une autre affection médicale")
        DSM_Dic.Add("30", "Catatonie non spécifiée")
        'Autre trouble du spectre de la schizophrénie  et autre trouble psychotique 
        DSM_Dic.Add("31", "Autre trouble du spectre de la schizophrénie ou autre trouble psychotique spécifié")
        ' Key "32" has 80 characters. Character 67 is the last letter of "psychotique", so the
        ' display ends "…trouble psychotique..." and loses "non spécifié" completely.
        DSM_Dic.Add("32", "Trouble du spectre de la schizophrénie ou autre trouble psychotique non spécifié")
        'Trouble bipolaire et apparentés
        DSM_Dic.Add("33", "Trouble bipolaire de type I")
        DSM_Dic.Add("34", "Trouble bipolaire de type II")
        DSM_Dic.Add("35", "Trouble cyclothymique")
        'Trouble bipolaire et apparentés Induit par une substance/médicament
        DSM_Dic.Add("36", "Trouble bipolaire ou apprenté induit par une substance/médicament")
        DSM_Dic.Add("37", "Trouble bipolaire ou apparenté dû à une autre affection médicale")
        DSM_Dic.Add("38", "Autre trouble bipolaire ou apparenté spécifié")
        DSM_Dic.Add("39", "Trouble bipolaire ou apparenté non spécifié")
        'Trouble disruptif avec dysrégulation émotionnelle 
        DSM_Dic.Add("40", "Trouble disruptif avec dysrégulation émotionnelle")
        DSM_Dic.Add("41", "Trouble dépressif caractérisé")
        DSM_Dic.Add("42", "Trouble dépressif persistant (dysthymie)")
        'Trouble dépressif 
        DSM_Dic.Add("43", "Trouble dysphorique prémenstruel")
        DSM_Dic.Add("44", "Trouble dépressif induit par une substance ou des médicaments")
        DSM_Dic.Add("45", "Trouble dépressif dû a une autre affection médicale")
        DSM_Dic.Add("46", "trouble dépressif non spécifié")
        'Trouble anxieux
        DSM_Dic.Add("47", "Anxiété de séparation")
        ' The DSM4 list stores "Mutisme sélectif" under key "45", but this list stores it under
        ' "48". Labels do not keep their number across the two lists, so a code cannot be carried
        ' from one referential to the other by its number.
        DSM_Dic.Add("48", "Mutisme sélectif")
        DSM_Dic.Add("49", "Phobie spécifique")
        DSM_Dic.Add("50", "Trouble panique")
        DSM_Dic.Add("51", "Agoraphobie")
        DSM_Dic.Add("52", "Anxiété généralisée")
        'anxiété
        DSM_Dic.Add("53", "Trouble anxieux induit par une substance ou un médicament")
        DSM_Dic.Add("54", "Trouble anxieux dû à une autre affection médicale")
        DSM_Dic.Add("55", "Autres troubles anxieux spécifiés")
        DSM_Dic.Add("56", "Troubles anxieux non spécifiés")
        'Trouble obsessionnel compulsif et apparenté 
        DSM_Dic.Add("57", "Trouble obsessionnel compulsif")
        DSM_Dic.Add("58", "Obsession d’une dysmorphie corporelle")
        DSM_Dic.Add("59", "Thésaurisation pathologique (syllogomanie)")
        DSM_Dic.Add("60", "Trichotillomanie (arrachage compulsif de ses propres cheveux)")
        DSM_Dic.Add("61", "Dermatillomanie (triturage pathologique de la peau)")
        DSM_Dic.Add("62", "Trouble obsessionnel compulsif ou apparenté du à une autre affection médicale")
        DSM_Dic.Add("63", "Autre trouble obsessionnel compulsif ou apparenté spécifié")
        DSM_Dic.Add("64", "Trouble obsessionnel compulsif ou apparenté non spécifié")
        'Trouble lié à des traumatismes ou à des facteurs de stress 
        DSM_Dic.Add("65", "Trouble réactionnel de l’attachement")
        DSM_Dic.Add("66", "Désinhibition du contact social")
        DSM_Dic.Add("67", "Trouble de stress post-traumatique")
        DSM_Dic.Add("68", "Trouble de stress aigu")
        DSM_Dic.Add("69", "Trouble de l’adaptation")
        ' Key "70" has 77 characters. The first 67 end exactly at "stress", so it displays as
        ' "…facteurs de stress..." and loses "spécifiés".
        DSM_Dic.Add("70", "Autres troubles liés à des traumatismes ou à des facteurs de stress spécifiés")
        ' Key "71" has 75 characters. The cut leaves "…de stress, non s...", so it stays distinct
        ' from key "70".
        DSM_Dic.Add("71", "Troubles liés à des traumatismes ou à des facteurs de stress, non spécifiés")
        'Trouble dissociatif 
        DSM_Dic.Add("72", "Trouble dissociatif de l’identité")
        DSM_Dic.Add("73", "Amnésie dissociative")
        DSM_Dic.Add("74", "Dépersonnalisation/déréalisation")
        DSM_Dic.Add("75", "Autre trouble dissociatif spécifié")
        DSM_Dic.Add("76", "Trouble dissociatif non spécifié")
        'Trouble à symptomatologie somatique and cie
        DSM_Dic.Add("77", "Troubles à symptomatologie somatique")
        ' Key "78" has 78 characters and is shown as "…neurologique fon..." once cut at 67.
        DSM_Dic.Add("78", "Troubles de conversion (troubles à symptomatologie neurologique fonctionnelle)")
        DSM_Dic.Add("79", "Facteurs psychologiques influençant d’autres affections médicales")
        DSM_Dic.Add("80", "Troubles factices")
        DSM_Dic.Add("81", "Autres troubles à symptomatologie somatique spécifiée")
        DSM_Dic.Add("82", "Troubles à symptomatologie somatique non spécifiée")
        'Trouble de l’alimentation de l’ingestion d’aliments 
        DSM_Dic.Add("83", "Pica")
        DSM_Dic.Add("84", "Mérycisme")
        DSM_Dic.Add("85", "Restrictions ou évitement de l’ingestion d’aliments")
        DSM_Dic.Add("86", "Anorexie mentale")
        DSM_Dic.Add("87", "Boulimie")
        DSM_Dic.Add("88", "Accès hyperphagique (binge-eating disorder)")
        ' Key "89" has 73 characters, just over the limit, so it shows as "…d'aliments, spé...".
        DSM_Dic.Add("89", "Autres troubles de l’alimentation ou de l’ingestion d’aliments, spécifier")
        ' Key "90" has exactly 67 characters. That is within the 70 limit, so Desease returns it
        ' whole.
        DSM_Dic.Add("90", "Troubles de l'alimentation de l'ingestion d'aliments, non spécifiés")
        'Trouble du contrôle spinctérien
        DSM_Dic.Add("91", "Énurésie")
        DSM_Dic.Add("92", "Encoprésie")
        DSM_Dic.Add("93", "Autre trouble du contrôle spinctérien spécifié")
        DSM_Dic.Add("94", "Autre trouble du contrôle spinctérien non spécifié")
        'trouble du sommeil
        DSM_Dic.Add("95", "Insomnie")
        DSM_Dic.Add("96", "Hyper somnolence")
        DSM_Dic.Add("97", "Narcolepsie")
        DSM_Dic.Add("98", "Apnée/hypopnée obstructive du sommeil")
        DSM_Dic.Add("99", "Apnée centrale")
        DSM_Dic.Add("100", "Hypoventilation liée au sommeil")
        DSM_Dic.Add("101", "Troubles de l'alternance veille sommeil lié au rythme circadien")
        'trouble du sommeil
        DSM_Dic.Add("102", "Troubles de l'éveil en sommeil non paradoxal")
        DSM_Dic.Add("103", "Cauchemar")
        DSM_Dic.Add("104", "Trouble du comportement en sommeil paradoxal")
        DSM_Dic.Add("105", "Syndrome des jambes sans repos")
        'trouble du sommeil
        DSM_Dic.Add("106", "Troubles du sommeil induit par une substance ou un médicament")
        DSM_Dic.Add("107", "Autre insomnie spécifiée")
        DSM_Dic.Add("108", "Insomnie non spécifiée")
        DSM_Dic.Add("109", "Autre hyper somnolence spécifiée")
        DSM_Dic.Add("110", "Hyper somnolence non spécifiée")
        DSM_Dic.Add("111", "Autres troubles de l'alternance veille sommeil spécifiés")
        DSM_Dic.Add("112", "Troubles de l'alternance veille sommeil non spécifiés")
        DSM_Dic.Add("113", "Éjaculation retardée")
        DSM_Dic.Add("114", "Trouble de l'érection")
        DSM_Dic.Add("115", "Trouble de l'orgasme chez la femme")
        ' Key "116" is one of the longest in this list. Cut at 67, it reads "…de l'excitation
        ' se...".
        DSM_Dic.Add("116", "Trouble de l'intérêt pour l'activité sexuelle ou de l'excitation sexuelle chez la femme")
        DSM_Dic.Add("117", "Trouble lié à des douleurs génito-pelviennes ou à la pénétration")
        DSM_Dic.Add("118", "Diminution du désir sexuel chez l'homme")
        DSM_Dic.Add("119", "Éjaculation prématurée")
        DSM_Dic.Add("120", "Dysfonctions sexuelles induites par une substance ou un médicament")
        DSM_Dic.Add("121", "Autres dysfonctions sexuelles spécifiées")
        DSM_Dic.Add("122", "Dysfonctions sexuelles non spécifiées")
        'Dysphorie de genre
        DSM_Dic.Add("123", "Dysphorie de genre")
        DSM_Dic.Add("124", "Autre dysphorie de genre spécifié")
        DSM_Dic.Add("125", "Dysphorie de genre non spécifié")
        'troubles disruptif, du contrôle des impulsions et des conduites
        DSM_Dic.Add("126", "Trouble oppositionnel avec provocation")
        DSM_Dic.Add("127", "Troubles explosifs intermittents")
        DSM_Dic.Add("128", "Troubles des conduites")
        DSM_Dic.Add("129", "Personnalité antisociale")
        DSM_Dic.Add("130", "Pyromanie")
        DSM_Dic.Add("131", "Kleptomanie")
        ' Key "132" has 78 characters. Character 67 ends "conduite", so the display is "…et des
        ' conduite...".
        DSM_Dic.Add("132", "Autre trouble disruptif, du contrôle des impulsions et des conduites, spécifié")
        ' Key "133" has 76 characters and displays as "…conduites, non...". The cut keeps the word
        ' that separates it from key "132".
        DSM_Dic.Add("133", "Trouble disruptif, du contrôle des impulsions et des conduites, non spécifié")
        'troubles liés à l'utilisation de substance
        DSM_Dic.Add("134", "Trouble de l'usage d'une substance")
        DSM_Dic.Add("135", "Trouble induit par une substance")
        DSM_Dic.Add("136", "Troubles de l'usage de l'alcool")
        DSM_Dic.Add("137", "Intoxication par l'alcool")
        DSM_Dic.Add("138", "Sevrage de l'alcool")
        DSM_Dic.Add("139", "Troubles liés à l'alcool non spécifié")
        DSM_Dic.Add("140", "Troubles liés à la caféine")
        DSM_Dic.Add("141", "Troubles liés au cannabis")
        DSM_Dic.Add("142", "Troubles liés aux hallucinogènes")
        DSM_Dic.Add("143", "Troubles liés aux opiacés")
        DSM_Dic.Add("144", "Troubles liés aux sédatifs, hypnotiques ou anxiolytiques")
        DSM_Dic.Add("145", "Troubles liés aux stimulants")
        DSM_Dic.Add("146", "Troubles liés au tabac")
        DSM_Dic.Add("147", "Troubles non liés à des substances")
        'Troubles neurocognitifs
        DSM_Dic.Add("148", "États confusionnels")
        DSM_Dic.Add("149", "Trouble neurocognitif majeur et léger")
        DSM_Dic.Add("150", "Trouble neurocognitif majeur ou léger dû à la maladie d'Alzheimer")
        DSM_Dic.Add("151", "Trouble neurocognitifs frontaux temporales majeurs ou légers")
        DSM_Dic.Add("152", "Trouble neurocognitif majeur ou léger avec le corps de Lewy")
        DSM_Dic.Add("153", "Trouble neurocognitif vasculaire majeur ou léger")
        ' Key "154" has 75 characters and displays as "…lésion cérébrale tra...".
        DSM_Dic.Add("154", "Trouble neurocognitif majeur ou léger du à une lésion cérébrale traumatique")
        DSM_Dic.Add("155", "Trouble neurocognitif majeur ou léger induit par une substance ou un médicament")
        DSM_Dic.Add("156", "Trouble neurocognitif majeur ou léger dû à une infection par le VIH")
        DSM_Dic.Add("157", "Trouble neurocognitif majeur et léger du à une maladie a prions")
        DSM_Dic.Add("158", "Trouble neurocognitif majeur ou léger dû à la maladie de Parkinson")
        DSM_Dic.Add("159", "Trouble neurocognitif majeur ou léger dû à la maladie d’Huntington")
        DSM_Dic.Add("160", "Trouble neurocognitif majeur ou léger dû à une autre affection médicale")
        DSM_Dic.Add("161", "Trouble neurocognitif majeur ou léger dû à des étiologies multiples")
        DSM_Dic.Add("162", "Trouble neurocognitif non spécifié")
        'trouble de la personnalité
        DSM_Dic.Add("163", "Trouble général de la personnalité")
        DSM_Dic.Add("164", "Personnalité paranoïaque")
        DSM_Dic.Add("165", "Personnalité schizoide")
        ' Key "166" has the same label as key "17". Keys are unique but labels are not, so any
        ' search by label in this list can match two keys.
        DSM_Dic.Add("166", "Personnalité schizotypique")
        ' Key "167" repeats the label of key "129" in the same way.
        DSM_Dic.Add("167", "Personnalité antisociale")
        DSM_Dic.Add("168", "Personnalité borderline")
        DSM_Dic.Add("169", "Personnalité histrionique")
        DSM_Dic.Add("170", "Personnalité narcissique")
        DSM_Dic.Add("171", "Personnalité évitante")
        DSM_Dic.Add("172", "Personnalité dépendante")
        DSM_Dic.Add("173", "Personnalité obsessionnelle compulsive")
        DSM_Dic.Add("174", "Modification de la personnalité du à une autre affection médicale")
        DSM_Dic.Add("175", "Autres troubles de la personnalité spécifié")
        DSM_Dic.Add("176", "Trouble de la personnalité non spécifié")
        'paraphilie
        DSM_Dic.Add("177", "Trouble voyeurisme")
        DSM_Dic.Add("178", "Trouble exhibitionnisme")
        DSM_Dic.Add("179", "Trouble frotteurisme")
        DSM_Dic.Add("180", "Trouble masochisme sexuel")
        DSM_Dic.Add("181", "Trouble sadisme sexuel")
        DSM_Dic.Add("182", "Trouble pédophilie")
        DSM_Dic.Add("183", "Trouble fétichisme")
        DSM_Dic.Add("184", "Trouble transvestisme")
        DSM_Dic.Add("185", "Autre trouble paraphilique spécifié")
        DSM_Dic.Add("186", "Trouble paraphilique non spécifié")
        DSM_Dic.Add("187", "Autre trouble mental spécifié dû à une autre affection médicale")
        DSM_Dic.Add("188", "Trouble mental non spécifié dû à une autre affection médicale")
        DSM_Dic.Add("189", "Autre trouble mental spécifié")
        DSM_Dic.Add("190", "Trouble mental non spécifié")
        'Médicaments
        DSM_Dic.Add("191", "Parkinsonisme ")
        DSM_Dic.Add("192", "Syndrome malin des neuroleptiques")
        DSM_Dic.Add("193", "Dystonie aiguë")
        DSM_Dic.Add("194", "Akathisie aigue")
        DSM_Dic.Add("195", "Dyskinésie tardive")
        DSM_Dic.Add("196", "Tremblement d'attitude induit par un médicament")
        DSM_Dic.Add("197", "Autres troubles des mouvements induits par un médicament")
        DSM_Dic.Add("198", "Syndrome d'arrêt des antidépresseurs")
        DSM_Dic.Add("199", "Autres effets secondaires des médicaments")
        'Autres problèmes relationnels
        DSM_Dic.Add("200", "Problèmes relationnels parents enfants")
        DSM_Dic.Add("201", "Problème relationnel dans la fratrie")
        DSM_Dic.Add("202", "Éducation à distance des parents")
        DSM_Dic.Add("203", "Enfant affecté par la souffrance relationnelle chez les parents")
        DSM_Dic.Add("204", "Souffrance relationnelle avec le conjoint ou le partenaire")
        DSM_Dic.Add("205", "Dislocation de la famille par séparation ou divorce")
        DSM_Dic.Add("206", "Haut niveau des émotions exprimées au sein de la famille")
        DSM_Dic.Add("207", "Deuil non compliqué")
        ' Key "208" has 84 characters. The cut leaves "…sévices phys...", so it stays distinct
        ' from key "209".
        DSM_Dic.Add("208", "Problème de maltraitance et de négligence d'un enfant, sévices physiques sur un enfant")
        ' Key "209" shows as "…sévices sexu..."; both labels share their first 63 characters.
        DSM_Dic.Add("209", "Problème de maltraitance et de négligence d'un enfant, sévices sexuels sur un enfant")
        DSM_Dic.Add("210", "Négligence envers un enfant")
        DSM_Dic.Add("211", "Violences physiques envers l'époux / partenaire")
        DSM_Dic.Add("212", "Violences sexuelles envers l'époux / partenaire")
        DSM_Dic.Add("213", "Négligence envers l'époux / partenaire")
        'Problèmes professionnels et d'ordre éducatifs
        DSM_Dic.Add("214", "Problèmes scolaires ou éducatifs")
        DSM_Dic.Add("215", "Problème lié à un déploiement militaire")
        DSM_Dic.Add("216", "Autre problème lié à la profession")
        DSM_Dic.Add("217", "Problème de logement")
        DSM_Dic.Add("218", "Problème économique")
        DSM_Dic.Add("219", "Problèmes en rapport avec une étape de la vie")
        DSM_Dic.Add("220", "Problème est lié au fait de vivre seul")
        'Autres problèmes psychosociaux et environnementaux
        DSM_Dic.Add("221", "Difficultés d'acculturation")
        DSM_Dic.Add("222", "Exclusion ou rejet sociale")
        DSM_Dic.Add("223", "Cible d'une discrimination nuisible ou d'une persécution")
        DSM_Dic.Add("224", "Problèmes liés à la criminalité ou aux interactions avec la justice")
        ' Key "225" is cut just after a space: its first 67 characters end "personnelles ", so the
        ' display shows a space before "...".
        DSM_Dic.Add("225", "Problème lié à d'autres circonstances psychosociales, personnelles et environnementales")
        DSM_Dic.Add("226", "Autre circonstance de l'histoire personnelle")
        'Problèmes relatifs aux soins médicaux
        DSM_Dic.Add("227", "Problème lié à l'accès aux soins médicaux")
        DSM_Dic.Add("228", "Non observance du traitement médical")
        'Autres problèmes qui peuvent faire l'objet d'un examen clinique
        DSM_Dic.Add("229", "Phobie sociale (anxiété sociale)")
        DSM_Dic.Add("230", "Crainte excessive d’avoir une maladie")
        DSM_Dic.Add("231", "Surpoids ou obésité")
        DSM_Dic.Add("232", "Simulation")
        DSM_Dic.Add("233", "Déambulation associée à un trouble mental")
        DSM_Dic.Add("234", "Absence de diagnostic")
        ' "234" is the last key in this list. Any higher code, even one with a label in the DSM4
        ' list, gets "Non spécifié" while this list is loaded.
        Return True

    End Function

    ''' <summary>
    ''' Fills the table with the DSM4 list: 404 entries with keys "1" to "404", numbered
    ''' consecutively in the same way as the DSM5 list. It returns True after every Add succeeds, or
    ''' False after showing an error dialog.
    ''' </summary>
    Public Shared Function loadDSM4_Dic() As Boolean
        ' Unlike the DSM5 loader, every step runs inside this Try. Any exception, including
        ' ArgumentException for a repeated key, ends in the message box and a False result instead
        ' of reaching the caller.
        Try
            'NEUROPSYCHIATRIE
            'Troubles des apprentissages
            DSM_Dic.Clear()
            ' Clear runs inside the Try, so even a failure there is reported by the same handler.
            ' Keys "235" to "404" exist only while this list is loaded.
            DSM_Dic.Add("1", "Retard mental léger")
            DSM_Dic.Add("2", "Retard mental moyen")
            DSM_Dic.Add("3", "Retard mental grave")
            DSM_Dic.Add("4", "Retard mental profond")
            DSM_Dic.Add("5", "Retard mental, sévérité non spécifiée")
            DSM_Dic.Add("6", "Trouble de la lecture test")
            DSM_Dic.Add("7", "Trouble du calcul")
            DSM_Dic.Add("8", "Trouble de l'expression écrite")
            DSM_Dic.Add("9", "Trouble des apprentissages NS")
            DSM_Dic.Add("10", "Trouble de l'acquisition de la coordination")
            DSM_Dic.Add("11", "Trouble du langage de type expressif")
            DSM_Dic.Add("12", "Trouble du langage de type mixte, réceptif / expressif")
            DSM_Dic.Add("13", "Trouble phonologique")
            DSM_Dic.Add("14", "Bégaiement")
            DSM_Dic.Add("15", "Trouble de la communication NS")
            DSM_Dic.Add("16", "Trouble austitique")
            DSM_Dic.Add("17", "Autisme atypique")
            DSM_Dic.Add("18", "Syndrome de Rett")
            DSM_Dic.Add("19", "Trouble désintégratif de l'enfance")
            DSM_Dic.Add("20", "Syndrome d'Asperger")
            DSM_Dic.Add("21", "Trouble envahissant du développement NS")
            DSM_Dic.Add("22", "Déficit de l'attention / hyperactivité")
            DSM_Dic.Add("23", "Déficit de l'attention / hyperactivité, type mixte")
            DSM_Dic.Add("24", "Déficit de l'attention / hyperactivité, type inattention prédominante")
            ' Key "25" has 73 characters. Desease shows "…hyperactivité-impulsiv..." and loses the
            ' trailing "NS". Key "24", at 69 characters, is returned whole.
            DSM_Dic.Add("25", "Déficit de l'attention / hyperactivité, type hyperactivité-impulsivité NS")
            DSM_Dic.Add("26", "Déficit de l'attention / hyperactivité NS")
            DSM_Dic.Add("27", "Trouble des conduites")
            DSM_Dic.Add("28", "Trouble des conduites, type à début pendant l'enfance")
            DSM_Dic.Add("29", "Trouble des conduites, type à début pendant l'adolescence")
            DSM_Dic.Add("30", "Trouble des conduites, type à début non spécifié")
            DSM_Dic.Add("31", "Trouble oppositionnel avec provocation")
            DSM_Dic.Add("32", "Trouble comportement perturbateur NS")
            DSM_Dic.Add("33", "Pica")
            DSM_Dic.Add("34", "Mérycisme")
            DSM_Dic.Add("35", "Trouble de l'alimentation de la première ou de la deuxième enfance")
            DSM_Dic.Add("36", "Syndrome de Gilles de la Tourette")
            DSM_Dic.Add("37", "Tic moteur ou vocal chronique")
            DSM_Dic.Add("38", "Tic transitoire")
            DSM_Dic.Add("39", "Tic NS")
            DSM_Dic.Add("40", "Encoprésie")
            ' Key "41" here is a 60-character encopresis label, while in the DSM5 list key "41" is
            ' "Trouble dépressif caractérisé". The same stored code reads as a different diagnosis
            ' depending on the setting at load time.
            DSM_Dic.Add("41", "Encoprésie avec constipation et incontinence par débordement")
            DSM_Dic.Add("42", "Encoprésie sans constipation ni incontinence par débordement")
            DSM_Dic.Add("43", "Enurésie (non due à une affection médicale générale)")
            'diagnostic supplémentaire
            DSM_Dic.Add("44", "Anxiété de séparation")
            DSM_Dic.Add("45", "Mutisme sélectif")
            DSM_Dic.Add("46", "Trouble réactionnel de l'attachement de la première ou de la deuxième enfance")
            DSM_Dic.Add("47", "Mouvements stéréotypés")
            DSM_Dic.Add("48", "Trouble de la première enfance, de la deuxième enfance ou de l'adolescence NS")
            'delirium
            DSM_Dic.Add("49", "Delirium dû à?")
            DSM_Dic.Add("50", "Delirium dû à l'intoxication par une substance")
            DSM_Dic.Add("51", "Delirium dû au sevrage d'une substance")
            DSM_Dic.Add("52", "Delirium dû à des étiologies multiples")
            DSM_Dic.Add("53", "Delirium NS")
            'démence
            DSM_Dic.Add("54", "Démence de type Alzheimer, à début précoce")
            DSM_Dic.Add("55", "Démence de type Alzheimer, à début précoce sans perturbation du comportement")
            DSM_Dic.Add("56", "Démence de type Alzheimer, à début précoce avec perturbation du comportement")
            DSM_Dic.Add("57", "Démence de type Alzheimer, à début précoce avec humeur dépressive")
            DSM_Dic.Add("58", "Démence de type Alzheimer, à début tardif")
            DSM_Dic.Add("59", "Démence de type Alzheimer, à début tardif sans perturbation du comportement")
            DSM_Dic.Add("60", "Démence de type Alzheimer, à début tardif avec perturbation du comportement")
            DSM_Dic.Add("61", "Démence vasculaire")
            DSM_Dic.Add("62", "Démence vasculaire non compliquée")
            DSM_Dic.Add("63", "Démence vasculaire avec delirium")
            DSM_Dic.Add("64", "Démence vasculaire avec idées délirantes")
            DSM_Dic.Add("65", "Démence vasculaire avec humeur dépressive")
            DSM_Dic.Add("66", "Démence due à la maladie du VIH")
            DSM_Dic.Add("67", "Démence due à un traumatisme crânien")
            DSM_Dic.Add("68", "Démence due à la maladie de Parkinson")
            DSM_Dic.Add("69", "Démence due à la maladie de Huntington")
            DSM_Dic.Add("70", "Démence due à la maladie de Pick")
            DSM_Dic.Add("71", "Démence due à la maladie de Creutzfeldt-Jakob")
            DSM_Dic.Add("72", "Démence due à?")
            DSM_Dic.Add("73", "Démence persistante induite par une substance")
            DSM_Dic.Add("74", "Démence due à des étiologies multiples")
            DSM_Dic.Add("75", "Démence NS")
            'trouble amnésie
            DSM_Dic.Add("76", "Trouble amnésique dû à?")
            DSM_Dic.Add("77", "Trouble amnésique persistant induit par une substance")
            DSM_Dic.Add("78", "Trouble amnésique NS")
            'Trouble cognitif
            DSM_Dic.Add("79", "Trouble cognitif NS")
            'Trouble cognitif
            DSM_Dic.Add("80", "Trouble cognitif NS")
            'diagnostic supplémentaire
            DSM_Dic.Add("81", "Trouble catatonique dû à?")
            DSM_Dic.Add("82", "Modification de la personnalité due à?")
            DSM_Dic.Add("83", "Trouble mental NS dû à?")
            'Lié à l'alcool 
            DSM_Dic.Add("84", "Dépendance alcoolique")
            DSM_Dic.Add("85", "Abus d'alcool")
            DSM_Dic.Add("86", "Intoxication alcoolique")
            DSM_Dic.Add("87", "Sevrage alcoolique")
            DSM_Dic.Add("88", "Delirium par intoxication alcoolique")
            DSM_Dic.Add("89", "Delirium du sevrage alcoolique")
            DSM_Dic.Add("90", "Démence persistante induite par l'alcool")
            DSM_Dic.Add("91", "Trouble amnésique persistant induit par l'alcool")
            DSM_Dic.Add("92", "Trouble psychotique induit par l'alcool")
            DSM_Dic.Add("93", "Trouble psychotique induit par l'alcool, avec idées délirantes")
            DSM_Dic.Add("94", "Trouble psychotique induit par l'alcool, avec hallucinations")
            DSM_Dic.Add("95", "Trouble de l'humeur induit par l'alcool")
            DSM_Dic.Add("96", "Trouble anxieux induit par l'alcool")
            DSM_Dic.Add("97", "Dysfonction sexuelle induite par l'alcool")
            DSM_Dic.Add("98", "Trouble du sommeil induit par l'alcool")
            DSM_Dic.Add("99", "Trouble lié à l'alcool NS")
            'Lié aux amphétamines
            DSM_Dic.Add("100", "Dépendance à l'amphétamine")
            DSM_Dic.Add("101", "Abus d'amphétamine")
            DSM_Dic.Add("102", "Intoxiation à l'amphétamine")
            DSM_Dic.Add("103", "Intoxication à l'amphétamine avec perturbations des perceptions.")
            DSM_Dic.Add("104", "Sevrage à l'amphétamine")
            DSM_Dic.Add("105", "Delirium par intoxication à l'amphétamine")
            DSM_Dic.Add("106", "Trouble psychotique induit par l'amphétamine")
            DSM_Dic.Add("107", "Trouble psychotique induit par l'amphétamine avec idées délirantes")
            DSM_Dic.Add("108", "Trouble psychotique induit par l'amphétamine avec hallucination")
            DSM_Dic.Add("109", "Trouble anxieux induit par l'amphétamine")
            DSM_Dic.Add("110", "Dysfonction sexuelle induite par l'amphétamine")
            DSM_Dic.Add("111", "Trouble du sommeil induit par l'amphétamine")
            DSM_Dic.Add("112", "Trouble lié à l'amphétamine NS")
            'Lié à la caféine
            DSM_Dic.Add("113", "Intoxication à la caféine")
            'Intoxication à la caféine
            DSM_Dic.Add("114", "Trouble anxieux induit par la caféine")
            DSM_Dic.Add("115", "Trouble du sommeil induit par la caféine")
            'Trouble liés à la caféine NS
            DSM_Dic.Add("116", "Trouble liés à la caféine NS")
            'Lié au Cannabis
            DSM_Dic.Add("117", "Dépendance au cannabis")
            DSM_Dic.Add("118", "Abus de cannabis")
            DSM_Dic.Add("119", "Intoxication au cannabis")
            DSM_Dic.Add("120", "Intoxication au cannabis avec perturbation des perceptions")
            DSM_Dic.Add("121", "Delirium par intoxication au cannabis")
            DSM_Dic.Add("122", "Trouble psychotique induit par le cannabis")
            DSM_Dic.Add("123", "Trouble psychotique induit par le cannabis avec idées délirantes")
            DSM_Dic.Add("124", "Trouble psychotique induit par le cannabis avec hallucinations")
            DSM_Dic.Add("125", "Trouble anxieux induit par le cannabis")
            DSM_Dic.Add("126", "Trouble lié au cannabis NS")
            'Lié à la cocaïne
            DSM_Dic.Add("127", "Dépendance à la cocaïne")
            DSM_Dic.Add("128", "Abus de cocaïne")
            DSM_Dic.Add("129", "Intoxication à la cocaïne.")
            DSM_Dic.Add("130", "Intoxication à la cocaïne avec perturbation des perceptions")
            DSM_Dic.Add("131", "Sevrage à la cocaïne")
            DSM_Dic.Add("132", "Delirium par intoxication à la cocaïne")
            DSM_Dic.Add("133", "Trouble psychotique induit par la cocaïne")
            DSM_Dic.Add("134", "Trouble psychotique induit par la cocaïne avec idées délirantes")
            DSM_Dic.Add("135", "Trouble psychotique induit par la cocaïne avec hallucinations")
            DSM_Dic.Add("136", "Trouble de l'humeur induit par la cocaïne")
            DSM_Dic.Add("137", "Trouble anxieux induit par la cocaïne")
            DSM_Dic.Add("138", "Dysfonction sexuelle induite par la cocaïne")
            DSM_Dic.Add("139", "Trouble du sommeil induit par la cocaïne")
            DSM_Dic.Add("140", "Trouble lié à la cocaïne NS")
            'Lié aux hallucinogènes
            DSM_Dic.Add("141", "Dépendance aux hallucinogènes")
            DSM_Dic.Add("142", "Abus d'hallucinogènes")
            DSM_Dic.Add("143", "Intoxication aux hallucinogènes")
            DSM_Dic.Add("144", "Trouble persistant des perceptions dû aux hallucinogènes (Flashbacks)")
            DSM_Dic.Add("145", "Delirium par intoxication aux hallucinogènes")
            DSM_Dic.Add("146", "Trouble psychotique induit par les hallucinogènes")
            DSM_Dic.Add("147", "Trouble psychotique induit par les hallucinogènes avec idées délirantes")
            DSM_Dic.Add("148", "Trouble psychotique induit par les hallucinogènes avec hallucinations")
            DSM_Dic.Add("149", "Trouble lié aux hallucinogènes NS")
            'Lié à des solvants volatils ex cola
            DSM_Dic.Add("150", "Dépendance à des solvants volatils")
            DSM_Dic.Add("151", "Abus de solvants volatils")
            DSM_Dic.Add("152", "Intoxication par des solvants volatils")
            DSM_Dic.Add("153", "Delirium par intoxication par des solvants volatils")
            DSM_Dic.Add("154", "Démence persistante induite par des solvants volatils")
            DSM_Dic.Add("155", "Trouble psychotique induit par des solvants volatils")
            DSM_Dic.Add("156", "Trouble psychotique induit par des solvants volatils avec idées déliantes")
            DSM_Dic.Add("157", "Trouble psychotique induit par des solvants volatils avec hallucinations")
            DSM_Dic.Add("158", "Trouble de l'humeur induit par des solvants volatils")
            DSM_Dic.Add("159", "Trouble anxieux induit par des solvants volatils")
            DSM_Dic.Add("160", "Trouble lié à des solvants volatils NS")
            'Lié à la nicotine
            DSM_Dic.Add("161", "Dépendance à la nicotine")
            DSM_Dic.Add("162", "Sevrage à la nicotine")
            DSM_Dic.Add("163", "Trouble lié à la nicotine NS")
            'Lié aux opiacés
            DSM_Dic.Add("164", "Dépendance aux opiacés")
            DSM_Dic.Add("165", "Abus d'opiacés")
            DSM_Dic.Add("166", "Intoxication aux opiacés")
            DSM_Dic.Add("167", "Intoxication aux opiacés avec perturbation des perceptions")
            DSM_Dic.Add("168", "Sevrage aux opiacés")
            DSM_Dic.Add("169", "Delirium par intoxication aux opiacés")
            DSM_Dic.Add("170", "Trouble psychotique induit par les opiacés")
            DSM_Dic.Add("171", "Trouble psychotique induit par les opiacés avec idées délirantes")
            DSM_Dic.Add("172", "Trouble psychotique induit par les opiacés avec hallucinations")
            DSM_Dic.Add("173", "Trouble de l'humeur induit par les opiacés")
            DSM_Dic.Add("174", "Dysfonction sexuelle induite par les opiacés")
            DSM_Dic.Add("175", "Trouble du sommeil induit par les opiacés")
            DSM_Dic.Add("176", "Trouble lié aux opiacés")
            'lié à la phencyclidine
            DSM_Dic.Add("177", "Dépendance à la phencyclidine")
            DSM_Dic.Add("178", "Abus de phencyclidine")
            DSM_Dic.Add("179", "Intoxication à la phencyclidine")
            DSM_Dic.Add("180", "Intoxication à la phencyclidine avec perturbations des perceptions")
            DSM_Dic.Add("181", "Delirium par intoxication à la phencyclidine")
            DSM_Dic.Add("182", "Trouble psychotique induit par la phencyclidine")
            DSM_Dic.Add("183", "Trouble psychotique induit par la phencyclidine avec idées délirantes")
            DSM_Dic.Add("184", "Trouble psychotique induit par la phencyclidine avec hallucinations")
            DSM_Dic.Add("185", "Trouble de l'humeur induit par la phencyclidine")
            DSM_Dic.Add("186", "Trouble anxieux  induit par la phencyclidine")
            DSM_Dic.Add("187", "Trouble lié  à la phencyclidine")
            'à cause sédatifs, hypnotiques, anxiolytiques
            DSM_Dic.Add("188", "Dépendance aux sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("189", "Abus de sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("190", "Intoxication aux sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("191", "Delirium par intoxication aux sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("192", "Delirium du sevrage aux sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("193", "Démence persistante induite par les sédatifs, hypnotiques ou anxiolytiques")
            ' The trailing " _" continues the statement onto the next line. This two-line Add
            ' behaves exactly like a one-line call, and the same applies to every split Add below.
            DSM_Dic.Add("194", _
        "Troubles amnésiques persistant induit par les sédatifs, hypnotiques ou anxiolytiques")
            ' Keys "195", "196" and "197" all exceed 70 characters and share their first 67. All
            ' three display identically as "Trouble psychotique induit par les sédatifs,
            ' hypnotiques ou anxioly...".
            DSM_Dic.Add("195", "Trouble psychotique induit par les sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("196", "Trouble psychotique induit par les sédatifs, hypnotiques ou anxiolytiques avec idées délirantes")
            DSM_Dic.Add("197", "Trouble psychotique induit par les sédatifs, hypnotiques ou anxiolytiques avec hallucinations")
            DSM_Dic.Add("198", "Trouble de l'humeur induit par les sédatifs, hypnotiques ou anxiolytiques")
            ' This label's double space brings it to exactly 70 characters. Since Desease cuts
            ' only above 70, it comes back whole, while key "198" (73 characters) is cut.
            DSM_Dic.Add("199", "Trouble anxieux  induit par les sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("200", "Dysfonction sexuelle  induite par les sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("201", "Troubles du sommeil induit  par les sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("202", "Trouble lié  aux sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("203", _
        "Dépendance à plusieurs substances")
            DSM_Dic.Add("204", _
        "Dépendance à une substance autre (ou inconnue)")
            DSM_Dic.Add("205", _
        "Abus d'une substance autre (ou inconnue)")
            DSM_Dic.Add("206", _
        "Intoxication par une substance autre (ou inconnue)")
            DSM_Dic.Add("207", "Intoxication par une substance autre (ou inconnue) avec perturbation des perceptions")
            DSM_Dic.Add("208", "Sevrage à une substance autre (ou inconnue)")
            DSM_Dic.Add("209", "Delirium par intoxication à une substance autre ou inconnue.")
            DSM_Dic.Add("210", "Delirium du sevrage à une substance autre (ou inconnue)")
            DSM_Dic.Add("211", "Démence persistante induite par une substance autre (ou inconnue)")
            DSM_Dic.Add("212", "Trouble amnésique persistant induit par une substance autre (ou inconnue)")
            DSM_Dic.Add("213", _
        "Trouble psychotique  induit par une substance autre (ou inconnue)")
            ' Key "213" has 65 characters and is shown whole. Adding " avec …" makes keys "214"
            ' and "215" longer than 70.
            DSM_Dic.Add("214", _
        "Trouble psychotique  induit par une substance autre (ou inconnue) avec idées délirantes")
            ' Keys "214" and "215" are both cut to "…(ou inconnue) a...", so after Desease they
            ' cannot be told apart.
            DSM_Dic.Add("215", _
        "Trouble psychotique  induit par une substance autre (ou inconnue) avec hallucinations")
            DSM_Dic.Add("216", _
        "Trouble de l'humeur induit par une substance autre (ou inconnue)")
            DSM_Dic.Add("217", _
        "Trouble anxieux  induit par une substance autre (ou inconnue)")
            DSM_Dic.Add("218", _
        "Dysfonction sexuelle  induite par une substance autre (ou inconnue)")
            DSM_Dic.Add("219", _
        "Trouble du sommeil  induit par une substance autre (ou inconnue)")
            DSM_Dic.Add("220", _
        "Trouble lié à une substance autre (ou inconnue) NS")
            'Troubles schizophrènes
            DSM_Dic.Add("221", _
        "Schizophrénie")
            DSM_Dic.Add("222", _
        "Schizophrénie  type paranoïde")
            DSM_Dic.Add("223", _
        "Schizophrénie type désorganisé")
            DSM_Dic.Add("224", _
        "Schizophrénie  type catatonique")
            DSM_Dic.Add("225", "Schizophrénie type indifférencié")
            DSM_Dic.Add("226", _
        "Schizophrénie  type résiduel")
            DSM_Dic.Add("227", "Trouble schizophréniforme")
            DSM_Dic.Add("228", _
        "Trouble schizo-affectif")
            DSM_Dic.Add("229", "Trouble délirant")
            DSM_Dic.Add("230", _
        "Trouble psychotique bref")
            DSM_Dic.Add("231", _
        "Trouble psychotique partagé")
            'Troubles psychotiques NS
            DSM_Dic.Add("232", _
        "Trouble psychotique dû à ..")
            DSM_Dic.Add("233", "Trouble psychotique dû à .. Avec idées délirantes")
            DSM_Dic.Add("234", _
        "Trouble psychotique dû à .. Avec hallucinations")
            DSM_Dic.Add("235", _
        "Trouble psychotique induit par une substance")
            DSM_Dic.Add("236", _
        "Trouble psychotique NS")
            'Troubles de l'humeur
            DSM_Dic.Add("237", _
        "Trouble dépressif majeur, épisode isolé")
            DSM_Dic.Add("238", _
        "Trouble dépressif majeur réccurent")
            DSM_Dic.Add("239", _
        "Trouble dysthymique")
            DSM_Dic.Add("240", _
        "Trouble dépressif NS")
            'Troubles de l'humeur
            DSM_Dic.Add("241", _
        "Trouble bipolaire")
            DSM_Dic.Add("242", _
        "Episode maniaque isolé")
            'Troubles de l'humeur
            DSM_Dic.Add("243", _
        "Episode le plus récent hypomaniaque")
            DSM_Dic.Add("244", _
        "Episode le plus récent maniaque")
            DSM_Dic.Add("245", _
        "Episode le plus récent mixte")
            DSM_Dic.Add("246", _
        "Episode le plus récent dépressif")
            DSM_Dic.Add("247", _
        "Episode le plus récent non spécifique")
            DSM_Dic.Add("248", _
        "Trouble bipolaire II")
            DSM_Dic.Add("249", _
        "Trouble cyclothymique")
            DSM_Dic.Add("250", _
        "Trouble bipolaire NS")
            'Troubles de l'humeur dû à..
            DSM_Dic.Add("251", _
        "Trouble de l'humeur dû à ..")
            DSM_Dic.Add("252", _
        "Trouble de l'humeur induit par une substance")
            DSM_Dic.Add("253", _
        "Trouble de l'humeur NS")
            'Troubles anxieux
            DSM_Dic.Add("254", _
        "Trouble panique sans agoraphobie")
            DSM_Dic.Add("255", _
        "Trouble panique avec agoraphobie")
            DSM_Dic.Add("256", _
        "Agoraphobie sans antécédent de Trouble panique")
            DSM_Dic.Add("257", _
        "Phobie spécifique")
            DSM_Dic.Add("258", _
        "Phobie sociale")
            DSM_Dic.Add("259", _
        "Trouble obsessionnel-compulsif")
            DSM_Dic.Add("260", _
        "Etat de stress post-traumatique")
            DSM_Dic.Add("261", _
        "Etat de stress aigu")
            DSM_Dic.Add("262", _
        "Anxiété généralisée")
            DSM_Dic.Add("263", _
        "Trouble anxieux dû à ..")
            DSM_Dic.Add("264", _
        "Trouble anxieux induit par une substance")
            DSM_Dic.Add("265", _
        "Trouble anxieux NS")
            'Troubles somatoformes
            DSM_Dic.Add("266", _
        "Trouble somatisation")
            DSM_Dic.Add("267", _
        "Trouble somatoforme indifférencié")
            DSM_Dic.Add("268", _
        "Trouble de conversion")
            DSM_Dic.Add("269", _
        "Trouble douloureux")
            DSM_Dic.Add("270", _
        "Trouble douloureux associé à des facteurs psychologiques")
            ' Key "271" is cut right after the space that follows "psychologiques", so the display
            ' ends "psychologiques ...".
            DSM_Dic.Add("271", _
        "Trouble douloureux associé à la fois à des facteurs psychologiques et à une affection médicale générale")
            DSM_Dic.Add("272", _
        "Hypocondrie")
            DSM_Dic.Add("273", _
        "Peur d'une dysmorphie corporelle")
            DSM_Dic.Add("274", _
        "Trouble somatoforme NS")
            'Troubles factices
            DSM_Dic.Add("275", _
        "Trouble factice")
            DSM_Dic.Add("276", _
        "Trouble factice avec signes et syptômes psychologiques prédominants")
            DSM_Dic.Add("277", _
        "Trouble factice avec signes et syptômes physiques prédominants")
            DSM_Dic.Add("278", _
        "Trouble factice avec une association de signes et de symptômes psychologique et physiques")
            DSM_Dic.Add("279", _
        "Trouble factice NS")
            'Diagnostic supplémentaire
            DSM_Dic.Add("280", _
       "Amnésie dissociative")
            DSM_Dic.Add("281", _
        "Fugue dissociative")
            DSM_Dic.Add("282", _
        "Trouble dissociatif de l'identité")
            DSM_Dic.Add("283", _
        "Trouble de dépersonnalisation")
            DSM_Dic.Add("284", _
        "Trouble dissociatif NS")
            'Troubles sexuels et de l'identité sexuelle
            'Troubles sexuels
            'Troubles du désir
            DSM_Dic.Add("285", _
        "Trouble : baisse du désir sexuel")
            DSM_Dic.Add("286", _
        "Trouble : aversion sexuelle")
            'Troubles de l'excitation
            DSM_Dic.Add("287", _
        "Trouble de l'excitation sexuelle chez la femme")
            DSM_Dic.Add("288", _
        "Trouble de l'érection chez l'homme")
            'Troubles de l'orgasme
            DSM_Dic.Add("289", _
        "Trouble de l'orgasme chez la femme")
            DSM_Dic.Add("290", _
        "Trouble de l'orgasme chez l'homme")
            DSM_Dic.Add("291", _
        "Ejaculation précoce")
            'Troubles sexuels douloureux
            DSM_Dic.Add("292", _
        "Dyspareunie (non due à une affection médicale générale)")
            DSM_Dic.Add("293", _
        "Vaginisme (non dû à une affection médicale générale)")
            DSM_Dic.Add("294", _
        "Dysfonction sexuelle NS")
            'Paraphilies
            DSM_Dic.Add("295", _
        "Exhibitionnisme")
            DSM_Dic.Add("296", _
        "Fétichisme")
            DSM_Dic.Add("297", _
        "Frotteurisme")
            DSM_Dic.Add("298", _
        "Pédophilie")
            DSM_Dic.Add("299", _
        "Masochisme sexuel")
            DSM_Dic.Add("300", _
        "Sadisme sexuel")
            DSM_Dic.Add("301", _
        "Transvestisme fétichiste")
            DSM_Dic.Add("302", _
        "Voyeurisme")
            DSM_Dic.Add("303", _
        "Paraphilie NS")
            'Troubles de l'identité sexuelle
            DSM_Dic.Add("304", _
        "Trouble de l'identité sexuelle")
            DSM_Dic.Add("305", _
        "Trouble de l'identité sexuelle chez les enfants")
            DSM_Dic.Add("306", _
        "Trouble de l'identité sexuelle chez les adolescents ou les adultes")
            DSM_Dic.Add("307", _
        "Trouble de l'identité sexuelle NS")
            DSM_Dic.Add("308", _
        "Trouble sexuel NS")
            DSM_Dic.Add("309", "Anorexie mentale")
            DSM_Dic.Add("310", "Boulimie")
            DSM_Dic.Add("311", "Trouble des conduites alimentaires")
            'diagnostic supplémentaire
            DSM_Dic.Add("312", _
        "Insomnie primaire")
            DSM_Dic.Add("313", _
        "Hypersomnie primaire")
            DSM_Dic.Add("314", _
        "Narcolepsie")
            DSM_Dic.Add("315", _
        "Trouble du sommeil lié à la respiration")
            DSM_Dic.Add("316", _
        "Trouble du sommeil lié au rythme circadien")
            DSM_Dic.Add("317", _
        "Dyssomnie NS")
            DSM_Dic.Add("318", _
        "Cauchemars")
            DSM_Dic.Add("319", _
        "Terreurs nocturnes")
            DSM_Dic.Add("320", _
        "Somnamnulisme")
            DSM_Dic.Add("321", _
        "Parasomnie NS")
            DSM_Dic.Add("322", _
        "Insomnie liée à ..")
            DSM_Dic.Add("323", _
        "Hypersomnie liée à ..")
            DSM_Dic.Add("324", _
        "Trouble du sommeil dû à ..")
            'Code supplémentaire  à 4 chiffres pour le type d'insomnies 
            DSM_Dic.Add("325", _
        "Type insomnie")
            DSM_Dic.Add("326", _
        "Type hypersomnie")
            DSM_Dic.Add("327", _
        "Type parasomnie")
            DSM_Dic.Add("328", _
        "Type mixte")
            DSM_Dic.Add("329", _
        "Trouble du sommeil induit par une substance")
            'Chapitre dédié(excluant ceux qui sont induits par une substance)
            'Trouble explosif
            DSM_Dic.Add("330", _
        "Trouble explosif intermittent")
            'Chapitre dédié(excluant ceux qui sont induits par une substance)
            DSM_Dic.Add("331", _
        "Kleptomanie")
            DSM_Dic.Add("332", _
        "Pyromanie")
            DSM_Dic.Add("333", _
        "Jeu pathologique")
            DSM_Dic.Add("334", _
        "Trichotillomanie")
            DSM_Dic.Add("335", _
        "Trouble du contrôle des impulsions NS")
            'Troubles de l'adaptation
            'L'humeur dépressive
            'L'anxiété
            DSM_Dic.Add("336", _
        "Trouble de l'adaptation")
            DSM_Dic.Add("337", _
        "Trouble de l'adaptation avec humeur dépressive")
            DSM_Dic.Add("338", _
        "Trouble de l'adaptation avec anxiété")
            DSM_Dic.Add("339", _
        "Trouble de l'adaptation avec à la fois anxiété et humeur dépressive")
            DSM_Dic.Add("340", _
        "Trouble de l'adaptation avec perturbation des conduites")
            DSM_Dic.Add("341", _
        "Trouble de l'adaptation avec perturbation à la fois des émotions et des conduites")
            DSM_Dic.Add("342", _
        "Trouble de l'adaptation NS")
            'Médicaments induits par les neuroleptiques
            DSM_Dic.Add("343", _
        "Parkinsonisme induit par les neuroleptiques")
            DSM_Dic.Add("344", _
        "Syndrome malin des neuroleptiques")
            DSM_Dic.Add("345", _
        "Dystonie aig?e induite par les neuroleptiques")
            DSM_Dic.Add("346", _
        "Akathisie aiguë induite par les neuroleptiques")
            DSM_Dic.Add("347", _
        "Dyskinésie tardive induite par les neuroleptiques")
            'Médicaments induits par les neuroleptiques
            DSM_Dic.Add("348", _
        "Tremblement d'attitude induit par un médicament")
            DSM_Dic.Add("349", _
        "Trouble des mouvements induit par un médicament NS")
            DSM_Dic.Add("350", _
        "effets secondaires d'un médicament NS")
            DSM_Dic.Add("351", _
        "Problème relationnel lié à un trouble mental ou à une affection médicale générale")
            DSM_Dic.Add("352", _
        "Problème relationnel parent-enfant")
            DSM_Dic.Add("353", _
        "Problème relationnel avec le partenaire")
            DSM_Dic.Add("354", _
        "Problème relationnel dans la fratrie")
            DSM_Dic.Add("355", _
        "Problème relationnel NS")
            'Problèmes liés aux mauvais traitements, à la negligeance
            DSM_Dic.Add("356", _
        "Abus physique d'un enfant")
            DSM_Dic.Add("357", _
        "Abus sexuel d'un enfant")
            DSM_Dic.Add("358", _
        "Négligence envers un enfant")
            DSM_Dic.Add("359", _
        "Abus physique d'un adulte s'il s'agit d'un partenaire")
            ' Key "360" has 76 characters and displays as "…que le p...". Key "359", at 53
            ' characters, is returned whole.
            DSM_Dic.Add("360", _
        "Abus physique d'un adulte s'il s'agit d'une autre personne que le partenaire")
            DSM_Dic.Add("361", _
        "Abus sexuel d'un adulte  s'il s'agit du partenaire")
            DSM_Dic.Add("362", _
        "Abus sexuel d'un adulte  s'il s'agit d'une autre personne que le partenaire")
            'Autres problèmes médicaux nécessitant une prochaine étude
            'Problèmes scolaires
            'Diagnostic additionnels
            DSM_Dic.Add("363", _
        "Non-observance du traitement")
            DSM_Dic.Add("364", _
        "Simulation")
            DSM_Dic.Add("365", _
        "Comportement antisocial de l'adulte")
            DSM_Dic.Add("366", _
        "Comportement antisocial de l'enfant ou de l'adolescent")
            DSM_Dic.Add("367", _
        "Fonctionnement intellectuel limite")
            DSM_Dic.Add("368", _
        "Déclin cognitif lié à l'âge")
            'Autres problèmes psychosociaux
            DSM_Dic.Add("369", _
        "Deuil")
            DSM_Dic.Add("370", _
        "Problème scolaire ou universitaire")
            DSM_Dic.Add("371", _
        "Problème professionnel")
            DSM_Dic.Add("372", _
        "Problème d'identité")
            DSM_Dic.Add("373", _
        "Problème religieux ou spirituel")
            DSM_Dic.Add("374", _
        "Problème lié à l'acculturation")
            DSM_Dic.Add("375", _
        "Problème en rapport avec une étape de la vie")
            DSM_Dic.Add("376", _
        "Trouble mental non spécifié (non psychotique)")
            'Absence de diagnostic ou d'affection
            DSM_Dic.Add("377", _
        "Absence de diagnostic ou d'affection sur l'Axe I")
            DSM_Dic.Add("378", _
        "Affection ou diagnostic différé sur l'Axe I")
            DSM_Dic.Add("379", _
        "Absence de diagnostic ou d'affection sur l'Axe II")
            DSM_Dic.Add("380", _
        "Diagnostic différé sur l'Axe II")
            DSM_Dic.Add("381", _
                    "Trouble : baisse du désir sexuel chez la femme due à ..")
            DSM_Dic.Add("382", _
                        "Trouble : baisse du désir sexuel chez l'homme due à ..")
            DSM_Dic.Add("383", _
        "Trouble de l'érection chez l'homme dû à ..")
            DSM_Dic.Add("384", _
        "Dyspareunie chez la femme due à ..")
            DSM_Dic.Add("385", _
        "Dyspareunie chez l'homme due à ..")
            DSM_Dic.Add("386", _
        "Autre dysfonction sexuelle chez la femme due à ..")
            DSM_Dic.Add("387", _
        "Autre dysfonction sexuelle chez l'homme due à ..")
            DSM_Dic.Add("388", _
        "Dysfonction sexuelle induite par une substance")
            DSM_Dic.Add("389", _
                        "Trouble de l'humeur induit par l'amphétamine")
            DSM_Dic.Add("390", _
        "Trouble de l'humeur induit par les hallucinogènes")
            DSM_Dic.Add("391", _
        "Trouble anxieux induit par les hallucinogènes")
            DSM_Dic.Add("392", _
        "Sevrage aux sédatifs, hypnotiques ou anxiolytiques")
            DSM_Dic.Add("393", _
        "Personnalité paranoïaque")
            DSM_Dic.Add("394", "Personnalité schizoïde")
            DSM_Dic.Add("395", _
        "Personnalité schizotypique")
            DSM_Dic.Add("396", _
        "Personnalité antisociale")
            DSM_Dic.Add("397", _
        "Personnalité borderline")
            DSM_Dic.Add("398", _
        "Personnalité histrionique")
            DSM_Dic.Add("399", _
        "Personnalité narcissique")
            DSM_Dic.Add("400", _
        "Personnalité évitante")
            DSM_Dic.Add("401", _
        "Personnalité dépendante")
            DSM_Dic.Add("402", _
        "Personnalité obsessionnelle-compulsive")
            DSM_Dic.Add("403", _
        "Trouble de la personnalité non spécifié")
            ' "404" is the last key in this list, so any higher code gets "Non spécifié" from
            ' Desease.
            DSM_Dic.Add("404", _
        "La base de données n'a pas été mise à jour")
            ' Reached only when all 404 Add calls have succeeded.
            Return True

        Catch ex As Exception
            ' A modal dialog that shows the exception text. By this point Clear has run and the
            ' list stopped partway, so the table keeps only the entries added before the failing
            ' Add.
            MsgBox("Erreur Dictionnaire DSM : " + ex.Message, MsgBoxStyle.Critical, "Erreur !!")
            ' This False is the loader's only failure signal to callers. loadDSM_Dic discards it
            ' and still returns True.
            Return False
        End Try
    End Function

End Class
