''' <summary>
''' Holds the program's display text in shared string tables and fills them for the language saved
''' in My.Settings.langue: French for "fr" and for any value other than "eng". FormOption must run
''' before label, journee or nommois are read, because only Loadfr or Loadeng fill them, and each
''' loader overwrites just the slots it names. The message table works differently: message refills
''' it on every call, looks up the requested number and shows the text in a message box. The other
''' functions build date-range captions for the current language, return one-letter month and
''' weekday arrays, and compare a decoded stored date with today.
''' </summary>
Public Class langue
    '________________________________________________________________________________
    '_____________________________________________________________
    'Déclaration Globale

    Public Shared label(700) As String
    ''' <summary>
    ''' Only message reads this private table, and it refills the table before each lookup, so
    ''' nothing outside this class depends on its contents between calls. A bound of 150 gives slots
    ''' 0 to 150. The loaders fill 1 to 117 and leave 0 and 118 to 150 as Nothing. label above uses
    ''' the same scheme with a bound of 700. Each index is a fixed key, so renumbering an entry
    ''' breaks any code that reads it by number.
    ''' </summary>
    Private Shared _message(150) As String
    ''' <summary>
    ''' A bound of 7 creates eight slots, but the loaders fill only 0 to 6, starting with Sunday, so
    ''' slot 7 stays Nothing. Sunday at 0 matches the numbering of the .NET DayOfWeek enumeration. A
    ''' value such as Wednesday (3) can therefore index this table directly and read Mercredi or
    ''' Wednesday.
    ''' </summary>
    Public Shared journee(7) As String
    ''' <summary>
    ''' A bound of 12 creates slots 0 to 12. January is at 0 and December at 11, so slot 12 stays
    ''' Nothing. The Month property of a Date runs from 1 to 12 and must be lowered by one before
    ''' indexing: month 8 reads nommois(7), Aout or August.
    ''' </summary>
    Public Shared nommois(12) As String
    '_________________________________________________________________________
    'Selection de la langue à Afficher
    Public Shared Sub FormOption()

        ' Picks the loader for the saved language and lets it overwrite the shared tables. One
        ' call serves every caller, but it must be repeated after the setting changes. Strings
        ' already read from the tables before that call are not refreshed by it.
        Select Case My.Settings.langue
            Case "fr"
                Call Loadfr()
            Case "eng"
                Call Loadeng()
            ' Any other value, including an empty setting, falls back to French. message and the
            ' caption functions further down use the same fallback.
            Case Else
                Call Loadfr()
        End Select

    End Sub
    '__________________________________________________________________________________
    'Chargement des libellés
    Private Shared Sub Loadfr()
        '__________________________________________________________________
        'table du calendrier
        journee(0) = "Dimanche"
        ' Loadfr fills the three shared tables with French text, keyed by index. The weekday order
        ' here, Sunday to Saturday from index 0, is the same order that Loadeng and jour use. One
        ' index therefore selects the matching full name and initial letter in either language.
        journee(1) = "Lundi"
        journee(2) = "Mardi"
        journee(3) = "Mercredi"
        journee(4) = "Jeudi"
        journee(5) = "Vendredi"
        journee(6) = "Samedi"

        nommois(0) = "Janvier"
        nommois(1) = "Février"
        nommois(2) = "Mars"
        nommois(3) = "Avril"
        nommois(4) = "Mai"
        nommois(5) = "Juin"
        nommois(6) = "Juillet"
        nommois(7) = "Aout"
        nommois(8) = "Septembre"
        nommois(9) = "Octobre"
        nommois(10) = "Novembre"
        nommois(11) = "Décembre"

        '_________________________________________________________________
        'Menu Principal de VelriNix
        '   Fichier
        label(0) = "Fichier"
        label(1) = "Ouvrir"
        ' Each entry is identified by its index, not by where its statement stands. label(391)
        ' sits here beside the other file-menu entries, while the English loader sets the same key
        ' next to 390; both write to the same slot.
        label(391) = "Ouvrir un nouveau fichier"
        label(2) = "Vérouiller"
        '   Nouveau
        label(3) = "Nouveau..."
        '   Options
        label(4) = "Options"
        '   A propos de
        label(5) = "A propos de"
        '   Enregister
        label(6) = "Enregistrer VelriNix"
        '   Crypt/Decypt manuel
        label(7) = "Cryptage/Décryptage Manuel (cf. Aide)"
        '   Language
        label(8) = "Langue"
        '_________________________________________________________________
        'Formulaire 'password'
        label(9) = "Entrez votre code d'accès :"
        label(10) = "VelriNix : Suivi et gestion de votre cabinet"
        '_________________________________________________________________
        'Formulaire Option
        'Titre
        label(11) = "Options"
        ' bande bleu
        label(12) = "Paramètres d'accès à votre base de données"
        label(13) = "Vôtre mot de passe pour accéder à votre base :"
        label(14) = "Chemin d'accès à votre base de données :"
        label(15) = "Parcourir"
        label(16) = "Enregistrer vos paramètres d'accès"
        'bande bleu
        label(17) = "Changement du mot de passe de votre base de données "
        label(18) = "Ancien mot de passe :"
        label(19) = "Nouveau mot de passe :"
        label(20) = "Retapez votre nouveau mot de passe :"
        label(21) = "Changer le mot de passe"

        '_________________________________________________________________
        'Formulaire A propos de
        label(22) = "Aide / Assistance"
        label(23) = "Fermer"

        '_________________________________________________________________
        'Formulaire Exportation
        label(24) = "VelriNix Exporte votre livre de compte au format .qif (Money/Quicken). Pour réussir vos exportations, veuillez remplir les champs suivants :"
        label(25) = "Notes pour l'évènement : "
        label(26) = "Catégorie  (exemple Emploi)"
        label(27) = "Sous-catégorie (ex. Cabinet) :"
        label(28) = "Sauvegarder vos paramètres"
        '_________________________________________________________________
        'formulaire Upload/Download
        label(29) = "Download/Restaurer la base depuis le serveur distant"
        label(30) = "Upload/Sauvegarder la base sur le serveur distant"
        label(31) = "Informations sur l'état du transfert :"
        '_________________________________________________________________
        'formulaire Menu
        label(32) = "Choisissez une action"
        '_________________________________________________________________
        'formulaire Secu
        label(33) = "Sécurité au démarrage de VelriNix"
        label(34) = "Le démarrage de VelriNix peut-être protégé par un mot de passe pour éviter qu'une tierce personne ne s'y connecte sans votre autorisation. Ce mot de passe peut-être différent de celui de votre base (plus court ou plus facile à retenir). Laissez vide si vous êtes seul(e) à utiliser ce poste."
        label(35) = "Protéger avec le mot de passe"
        label(36) = "Ouvrir directement VelriNix"
        '_________________________________________________________________
        '   Info bulle: status au démarrage :
        label(37) = "Mode protégé"
        label(38) = "Mode normal"
        '_________________________________________________________________
        'Fiche personnelle
        '	Ongglet
        label(39) = "Ma base de données"
        label(40) = "Général"
        label(41) = "Portabilité"
        label(42) = "Sécurité"
        '	Bouton aide contextuelle du formulaire
        label(43) = "Liste Patients"
        label(44) = "Détail Patient"
        label(45) = "Recherche par mot-s clef-s :"

        label(46) = "Rechercher / Actualiser"

        'Cadre du formulaire
        label(47) = "Informations personnelles"
        label(48) = "Nom"
        label(49) = "Prénom"
        label(50) = "ne(e) le :"
        label(51) = "sexe :"
        ' The asterisks in 52, 54 and 65 are part of the caption text itself. No entry in these
        ' tables marks a field as required in any other way.
        label(52) = "Téléphone*"
        label(53) = "Adresse :"
        label(54) = "CP*"
        label(55) = "Ville :"
        label(56) = "Ouvrir la ou les pièces jointes (documents, tests, scan...)"
        '	Cadre Pathologie Psy
        ' Pathologie psy titre du cadre
        label(57) = "Outil Diagnostique"
        ' Pathologie Psy Nbre de Pathologie
        label(58) = "Inscription :"

        '   Groupe Pathologie Axe I
        label(59) = "Diagnostic Principal " 'Text.diag1 = Axe I
        label(60) = "Motif de la première consultation / diagnostic"  '(txt.Motif)

        '   Groupe Patho Axe II
        label(61) = "Outil Diagnostique"

        '   Groupe sur la 1er Consultation
        label(62) = "Première consultation"
        ' label(63) repeats label(59) exactly, including the trailing space. label(61) repeats
        ' label(57), and 64 differs from 60 only by the diagnosis wording. They are separate keys,
        ' so editing one leaves its twin unchanged.
        label(63) = "Diagnostic Principal " 'Text.diag1 = Axe I
        label(64) = "Motif de la première consultation"  '(txt.Motif)
        label(65) = "Origine*"
        label(66) = "Voir les consultations"
        '____________________________________________________________________________________
        'Fiche technique
        'Bandeau Formulaire
        label(67) = "Dossier clinique"
        label(68) = "Anamnèse (Pour modifier le texte, double-cliquez dessus)"
        label(69) = "Etude de cas (pour modifier le texte, double-cliquez dessus)"
        label(70) = "Enregistrer les modificaions"
        label(71) = "Annuler"
        '___________________________________________________________________________________

        'Formulaire : Consultations
        label(72) = "Informations Patients"
        label(73) = "Impayé(s)"
        label(74) = "Date de la consultation en cours :"
        label(75) = "Nouvelle consultation"
        label(76) = "Historique des notes de séances"
        label(77) = "Note de séances"
        label(78) = "Voir le Détail du patient"
        'Header consultation
        label(79) = "Montant réglé :"
        label(80) = "Mode de paiement :"
        ' This slot copies ClassVelriNix.devise at the moment the loader runs. If that value
        ' changes later, label(81) keeps the old currency text until FormOption runs again. The
        ' same holds for every entry below that concatenates it.
        label(81) = ClassVelriNix.devise
        label(82) = "N° de chèque"
        label(83) = "à remplir si absent(e) :"
        'Footer consultation
        label(84) = "Information relative au paiement :"
        label(85) = "Imprimer"
        label(86) = "Enregistrer cette consultation"
        '___________________________________________________________________________________
        'Formulaire : Statistiques et recettes
        '   Titre
        label(87) = "Rapport d'activité"
        'Filtré par Période
        label(88) = "Filtré par Période"
        ' The period filter words at 88 to 93 appear again, with small differences in case and
        ' accents, at 280 to 284 and 286. The two ranges are separate keys, so both must be edited
        ' to keep the wording aligned.
        label(89) = "totalité"
        label(90) = "Période :"
        label(91) = "De"
        label(92) = "à"
        label(93) = "Année :"
        'Filtré par Patient
        label(94) = "Filtré par Patient"
        ' Several indices hold the same word: 95, 98, 288, 291 and 448 all read Tous in French.
        ' Each reader uses its own slot, so rewording one of them leaves the others unchanged.
        label(95) = "Tous"
        label(96) = "Individuel :"
        'Filtré par Type de Paiement
        label(97) = "Filtré par type de paiement"
        label(98) = "Tous"
        label(99) = "Type"

        ' Same wording as label(293); the two keys are independent copies.
        label(100) = "Afficher la sélection"
        ' Vue
        label(101) = "Vue"
        label(102) = "Graphique"
        label(103) = "Tableau"

        label(104) = "Affichage"
        label(105) = "Recettes"
        label(106) = "Consultations"

        label(107) = "Statistique de la Recherche"

        ' Bouton d'Export
        label(108) = "Exporter vers Excel"
        ' The export captions at 108 and 109 reappear as 307 and 308, the second differing only by
        ' a missing space. As with the filters, each copy is its own key.
        label(109) = "Vers .QIF"
        '_____________________________________________________________

        '_____________________________________________________________
        'bar de menu du TexBox
        label(111) = "Aligner à droite"
        ' Index 110 is skipped. Neither loader assigns it, so reading label(110) returns Nothing.
        label(112) = "Centrer"
        label(113) = "Aligner à gauche"

        label(114) = "vérifier l'orthographe"
        label(115) = "vérifier l'orthographe"

        label(116) = "Couleur de fond"
        label(117) = "Barrer"
        label(118) = "Souligner"
        label(119) = "Italique"
        label(120) = "Gras"
        label(121) = "Rétablir"
        label(122) = "Annuler"
        label(123) = "Coller"
        label(124) = "Copier"
        label(125) = "Couper"
        '______________________________________________________________
        'Barre de menu de Acceuil.
        label(126) = "Gestion des consultations"
        ' Keyboard shortcuts such as Ctrl+N and Ctrl+W appear here only as text. Nothing in this
        ' class binds a key, so editing a caption does not change the shortcut it describes.
        label(127) = "Créer un Nouveau Patient (Ctrl+N)"
        label(128) = "Fermer l'onglet Consultation en cours (Ctrl+W)"
        label(129) = "Synchroniser vos contatcs Outlook"
        label(130) = "Suppression des contacts Outlook non actifs"
        ' Same wording as 87 and 338, each read through its own key.
        label(131) = "Rapport d'activité"

        'LstPatient
        label(132) = "Affichage de la patientèle.."
        label(133) = "Patients en cours de traitement (Ctrl + A)"
        label(134) = "Patients dont le traitement est terminé ou interrompu (Ctrl + H)"
        label(135) = "Liste de toute la patientèle (Ctrl + T)"
        label(136) = "Mode restreint."
        ' Ends with a colon and a space, so a number of days can follow directly when the text is
        ' joined with a count.
        label(137) = "Activé, jours restants : "
        'statut
        label(138) = "Une nouvelle version est disponible"
        label(139) = "Version : "

        ' Entries 140 to 142 carry their own spacing so counts can be placed between them. Joined
        ' in this order with 3 and 40, 140 and 141 read Sélectionné(s) : 3 sur un total de 40.
        label(140) = "Sélectionné(s) : "
        label(141) = " sur un total de "
        label(142) = " Séances : "

        'Toolbar
        label(143) = "Nouveau Patient"
        label(144) = "Joindre un document"


        '___________________________________________________________________________________
        'Messages propres au listes
        label(145) = "Il n'y a pas de patient actuellement en cours de consultations avec vous."
        label(146) = "Filtré par patients en cours de traitement"
        label(147) = "Il n'y a pas de patients ayant terminé un traitement avec vous à afficher."
        label(148) = "Filtré par patients sans rdv"
        label(149) = "Votre base de données ne contient aucun enregistrement."
        label(150) = "Toute la patientèle par ordre alphabétique"
        ' Starts with a space and closes a parenthesis it never opens. It only reads correctly
        ' when appended to text that supplies the opening bracket and the words before it.
        label(151) = " et selon votre recherche)"
        label(152) = "(Patients en traitement classés par ordre d'entré)"
        label(153) = "Pour entrer un nouveau patient, cliquez sur le menu Patient puis Créer un nouveau Patient."

        ' __________________________________________________________________
        'MenuPiece Joint
        label(154) = "Ouvrir les Pièces jointes du patient"
        label(155) = "Choisir l'emplacement des fichiers relatifs à ce patient."
        ' The description and the pattern are separated by a pipe, the description|pattern layout
        ' expected by the Filter property of WinForms file dialogs. A translation must keep the
        ' pipe and the pattern after it unchanged, or the dialog filter stops matching.
        label(156) = "Tous les fichiers|*.*"
        '______________________________________________________________________________________
        'label sur les grilles
        label(157) = "Nom"
        ' The grid headers at 157 to 166 repeat words also stored at 48 and 49 and in the export
        ' header at 309 and 310. Each is a separate key, so a wording change has to be made in
        ' every slot where it should appear.
        label(158) = "Prénom"
        label(159) = "Date de naissance"
        label(160) = "Téléphone"
        label(161) = "CP"
        label(162) = "Age"
        label(163) = "Actif"
        label(164) = "Axe I"
        label(165) = "Axe II"
        label(166) = "1ere Consultation"
        '______________________________________________________________________________________
        'Label sur le formulaire de sécurité
        label(167) = " Mot de Passe par défaut : "

        label(168) = "VelriNix ne demandera pas de mot de passe pour démarrer. (Niveau de sécurité faible)."
        label(169) = "Vous devrez taper votre mot de passe pour ouvrir VelriNix."

        label(170) = "La base de données n'est pas cryptée en quittant VelriNix"
        label(171) = "La base de données est cryptée avec votre mot de passe lorsque VelriNix sera fermé. Pour plus d'informations consultez l'aide."

        label(172) = "La fonction de portabilité vous permet, après activation du compte FTP, de transférer votre base sur un serveur sécurisé accessible de n'importe où. ATTENTION : Vous ne pouvez transférer qu'UN SEUL et UNIQUE fichier sur le serveur distant. Pour plus d'informations, consultez l'aide."
        '___________________________________________________________________________
        'Formulaire ouvertures de bases
        label(173) = "Base données (PatientsGest.mdb)|*.mdb"
        label(174) = "Vous n'avez pas accès au serveur de VelriNix. Pour y accédet vous devez avoir activer votre logiciel (Menu > enregistrer VelriNix)"
        label(175) = "******* compte FTP indisponible ********"
        label(176) = "Votre Base :"
        '___________________________________________________________________________
        'info bulle dans securité  - FORM SECURITE dans l'ordre des labels
        label(177) = "Vous devrez taper votre mot de passe pour ouvrir VelriNix."
        ' The same sentence is stored in 178, 179 and 182, and also in 168; 177 likewise repeats
        ' 169. Each key is read on its own, so these copies only stay in step if they are all
        ' edited together.
        label(178) = "VelriNix ne demandera pas de mot de passe pour démarrer. (Niveau de sécurité faible)."
        label(179) = "VelriNix ne demandera pas de mot de passe pour démarrer. (Niveau de sécurité faible)."
        ' 180 and 181 restate 170 and 171 with a change of tense and emphasis. The pairs are
        ' separate keys and can drift apart.
        label(180) = "La base de données ne sera pas cryptée en quittant VelriNix"
        label(181) = "La base de données SERA cryptée avec votre mot de passe lorsque VelriNix sera fermé. Pour plus d'informations consultez l'aide."
        label(182) = "VelriNix ne demandera pas de mot de passe pour démarrer. (Niveau de sécurité faible)."
        '___________________________________________________________________________
        ' label sur le Paiement : infos supplémentaire en dessous du tableau
        label(183) = "Cumul honoraires : "
        ' The currency is concatenated into the text, so it is fixed when the loader runs. The
        ' literal zero belongs to the text itself, which makes this entry a ready-made zero-total
        ' line rather than a fragment that takes an amount.
        label(184) = "Cumul horaires : 0 " + ClassVelriNix.devise
        ' Surrounded by spaces so it can join two amounts: 250 before it and 40 after, followed by
        ' 187, read as 250 dont 40 plus the currency and the cash wording.
        label(185) = " dont "
        label(186) = " dont 0 " + ClassVelriNix.devise + " en espèces."
        ' Unlike 186, this entry carries no amount, only a leading space, the currency captured at
        ' load time and the cash wording. The amount has to be placed before it.
        label(187) = " " + ClassVelriNix.devise + " en espèces."
        label(188) = "Pas d'impayés"
        label(189) = " consultation(s) "
        label(190) = " pour un total de "
        label(191) = "Aucune ancienne consultation."
        label(192) = "Pas de notes de séance."
        label(193) = "Demande du Patient :"
        label(194) = "Données cliniques :"
        label(195) = "Dernières notes de séance :"
        label(196) = "Première consultation le"
        label(197) = "Nbre de séances :"
        label(198) = "Observations :"
        ' Same wording as label(27); like the other repeated entries, the two keys are
        ' independent.
        label(199) = "Sous-catégorie (ex. Cabinet) :"
        '___________________________________________________________________________
        'info bulle dans Charge_Base  - Download/Restaure la base depuis le serveur distant
        label(200) = "Il n'y a pas de fichier sur le serveur distant."
        ' Entries 201 to 205 are pieces of file-comparison sentences. Each piece opens or closes a
        ' square bracket and carries the spaces around it. A detail placed after 201 and another
        ' after 202 complete one sentence; 203 with 205 and 204 follow the same pattern.
        label(201) = "Le fichier distant ["
        label(202) = "] est plus récent que le fichier local ["
        label(203) = "Le fichier local ["
        label(204) = "Le fichier local et le fichiet distant sont synchronisés ["
        label(205) = "] est plus récent que le fichier distant ["
        label(206) = "Le fichier de données ne semble pas présent."
        'info bulle dans Charge_Base  - Upload/Sauvegarde la base depuis le serveur distant
        label(207) = "Initialisation de la connextion"
        ' The download and upload texts repeat in pairs: 215 and 226, 218 and 223, 219 and 224,
        ' 220 and 225 hold identical wording. Each pair has one key per operation, so changing one
        ' leaves the other as it was.
        label(208) = "Transfert sur le serveur distant effectué"
        label(209) = "Le transfert de fichier a échoué."
        label(210) = "Fichier tansmis : "
        label(211) = "Fichier locale temporaire supprimé."
        label(212) = "Téléchargement à partir du serveur effectuée."
        label(213) = "Enregistré sous :"
        label(214) = "Connexion impossible. Vérifiez vos Options"
        label(215) = "Opération annulée par l'utilisateur."
        label(216) = "OPERATION DE TELECHARGEMENT Démarrée."
        label(217) = "Veuillez patientez............."
        label(218) = "Echec de l'opération demandée."
        label(219) = "Les informations de connexions ne sont pas disponibles."
        label(220) = "Opération terminée"

        label(221) = "OPERATION DE SAUVEGARDE Démarée."
        label(222) = "Opération effectuée avec succès."
        label(223) = "Echec de l'opération demandée."
        label(224) = "Les informations de connexions ne sont pas disponibles."
        label(225) = "Opération terminée"
        label(226) = "Opération annulée par l'utilisateur."
        '___________________________________________________________________________
        ' InputBox "Entrez le mot de passe de votre base de données distante : "
        label(227) = "Entrez le mot de passe de votre base de données distante : "
        label(228) = "Il n'y a pas de fichier à uploader !"
        label(229) = "Choisir un emplacement pour enregistrer votre base de données"
        ' Same description|pattern filter layout as 156 and 173. Only the text before the pipe may
        ' be translated; *.mdb must stay intact.
        label(230) = "Fichier Access (*.mdb)|*.mdb"
        '___________________________________________________________________________
        ' ProgressBarRec
        label(231) = "VelriNix effectue une copie de votre base."
        label(232) = "Pas de copie de sauvegarde. "
        '___________________________________________________________________________
        'Menu inport-export rich text box
        label(233) = "&Fichier"
        ' In WinForms menu text, an ampersand before a letter makes that letter the keyboard
        ' access key, and a literal ampersand has to be doubled. The English loader stores these
        ' captions without ampersands, so under English they show no access keys.
        label(234) = "Exporter &sous"
        label(235) = "Aperçu a&vant impression"
        label(236) = "&Imprimer"
        label(237) = "&Fermer l'éditeur"
        label(238) = "&Edition"
        label(239) = "&Annuler"
        label(240) = "&Rétablir"
        label(241) = "&Couper"
        label(242) = "Co&pier"
        label(243) = "Co&ller"
        label(244) = "Sélectionner tout"
        label(245) = "Format"
        label(246) = "Police"
        label(247) = "Langue"
        ' The language names are translated too. Under the same keys the French loader shows
        ' Français and Anglais and the English loader shows French and English.
        label(248) = "Français"
        label(249) = "Anglais"
        '___________________________________________________________________________
        ' formulaire enregistrement
        label(250) = "Entrez votre clé d'activation obtenue sur le site officiel de VelriNix."
        label(251) = "Votre version a expiré. Vérifiez votre connexion Internet et cliquez sur le bouton Acheter"
        label(252) = "La connexion a échoué. Vérifiez votre connexion Internet."
        label(253) = "Votre clé est incorrecte ou plus valide. Vous pouvez obtenir une clé gratuite en cliquant sur le bouton ci-dessous ou depuis le site Internet."
        label(254) = "La période de validité de cette clé est révolue. Cliquez sur Clé périmée pour en obtenir une nouvelle."
        label(255) = "Le site est en maintenance. Veuillez réessayer plus tard merci."
        label(256) = "Votre ordinateur n'est pas connecté au réseau."
        ' 257 with 258, and 260 with 261, are two halves of one sentence each, built to surround a
        ' number of days. With 30 days, 260, 30 and 261 read Votre logiciel est activé pour une
        ' période de 30 jours.
        label(257) = "Votre logiciel est maintenant activé pour une période de "
        label(258) = " jours. Vous pouvez utiliser VelriNix. Merci de votre soutien."
        label(259) = "Merci pour votre soutien !"
        label(260) = "Votre logiciel est activé pour une période de "
        label(261) = " jours."
        label(262) = "Le site est en maintenance"
        label(263) = "La connexion a échoué."
        label(264) = "Clé Incorrecte"
        label(265) = "Période de validité terminée (périmée)"
        label(266) = "J'ai perdu ma clé d'activation"
        label(267) = "Obtenir une clé d'activation"
        label(268) = "Acheter le Logiciel"
        label(269) = "Entrez votre clé d'activation* :"
        label(270) = "Fenêtre d'enregistrement de VelriNix"
        label(271) = "Activation"
        '___________________________________________________________________________
        'Formulaire Statistiques
        '   Titre
        '__________________________________________________________________
        'Sélection
        label(280) = "Totalité :"
        ' Indices 272 to 279, between the registration and statistics groups, are assigned by
        ' neither loader and read as Nothing.
        label(281) = "Année :"
        label(282) = "Periode :"
        label(283) = "De"
        label(284) = "à"
        label(285) = "Critères de recherche :"

        label(286) = "Filtré par Période :"
        label(287) = "Filtré par Patient :"
        label(288) = "Tous"
        label(289) = "Individuel"

        label(290) = "Filtré par Type de Paiement"
        label(291) = "Tous"
        label(292) = "Type"

        label(293) = "Afficher la sélection"
        '____________________________________________________________________
        'Info bulle sur "Statistique"
        label(294) = "Statistique"
        label(295) = "Depuis le début :"
        ' The current year is turned into text once, when the loader runs. If the program stays
        ' open across a new year, this slot keeps the old year until FormOption runs again.
        label(296) = Now.Year.ToString
        '___________________________________________________________________
        'Graphique
        label(297) = "Vue"
        label(298) = "Affichage"
        label(299) = "Comparatif Recettes"
        label(300) = "Graphique"
        label(301) = "Tableau"

        label(302) = "Recettes"
        label(303) = "Consultations"
        '__________________________________________________________________
        'Exportation vers Excel
        label(304) = "Sans"
        label(305) = "Avec"
        label(306) = "Statistique de la Recherche"
        label(307) = "Exporter vers Excel"

        label(308) = "Vers.QIF"

        'Exportation vers Excel : Entete du tableau
        label(309) = "Nom"
        label(310) = "Prénom"
        label(311) = "Tarif"
        label(312) = "Type Payement"
        label(313) = "N° Chéque"
        label(314) = "Date"

        ' Set out of numeric order. Only the index matters, and 325 falls just after the 315 to
        ' 324 entries assigned below.
        label(325) = "Information relative au paiement"

        'Export vers Word
        label(315) = "RECETTES En " + ClassVelriNix.devise
        label(316) = "Jours"
        label(317) = "Nb CONSULTATION"
        label(318) = "Mois"
        label(319) = "Trimestres"
        label(320) = "Semestres"
        label(321) = "Annee"

        label(322) = "Sélection"
        label(323) = "Plus mauvaise année"
        label(324) = "Meilleure année"

        'message d'alerte
        label(326) = "Le champs DateConsult doit etre coché pour avoir des graphiques"
        label(327) = "Le champs TarifConsult doit etre coché pour avoir des graphiques sur la recette"

        label(328) = "Nombre de patients :"
        label(329) = "Consultations en cours :"
        label(330) = "Nombre de consultations réalisées :"

        label(331) = "Nombre de consultation : "
        ' Repeats label(188) word for word, again as an independent key.
        label(332) = "Pas d'impayés"
        ' 333 to 335 embed the currency captured at load time and end with a colon and a space. An
        ' amount is meant to follow directly, for example 120 giving Total des impayés en, the
        ' currency, a colon and 120.
        label(333) = "Total des impayés en " + ClassVelriNix.devise + " : "
        label(334) = "Recette total en " + ClassVelriNix.devise + " : "
        label(335) = "Recette année en " + ClassVelriNix.devise + " : "

        ' 336 and 337 also end with a colon and a space for an appended count or amount. 337
        ' carries the currency as it stood when the loader ran.
        label(336) = "Nb de resultat : "
        label(337) = "Recette de la Recherche en " + ClassVelriNix.devise + " : "

        'Titre
        label(338) = "Rapport d'activité"
        ' Aggenda google
        label(339) = "J'utilise l'agenda Google"
        label(340) = "Je n'utilise pas l'agenda google"
        label(341) = "Options de synchronisation"
        label(342) = "Agenda vue seule"
        label(343) = "Agenda accès complêt"
        label(344) = "URL privée de votre agenda :"
        label(345) = "Compte Google :"
        label(346) = "Mot de passe :"
        label(347) = "Sauvegarder vos paramètres"
        label(348) = "compte"
        label(349) = "Vous ne possédez pas de compte Google"
        label(350) = "Créer un compte google"
        label(351) = "Agenda Google"
        label(352) = "Aide"

        ' VERIFICATION & SECURITé SAISIE UTILISATEUR formulaire 'EntryForm'
        label(360) = "Le nom ne peut pas être vide"
        ' Indices 353 to 359 are left unassigned by both loaders. The input-validation texts
        ' resume at 360.
        label(361) = "Le prénom ne peut pas être vide"
        ' The short date pattern of My.Application.Culture is read once, when the loader runs, and
        ' stored inside the message. A culture change made afterwards only shows after the loader
        ' runs again.
        label(362) = "La date est erronée. Veuillez utiliser le format : " + My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString
        label(363) = "Le mail est invalide"
        label(364) = "Le code Postale est invalide"
        label(365) = "Le téléphone principal est erroné. Utilisez les chiffres avec les caractères suivants +-)("
        label(366) = "Le téléphone secondaire est erroné"
        label(367) = "Veuillez saisir l'origine du patient"
        label(368) = "Veuillez indiquez l'objet de la demande"
        label(369) = "Veuillez indiquez le sexe du patient"
        label(370) = "La date de la première consultation est invalide"

        ' ---------------------
        'Pour ielem Grille Patiens
        label(371) = "Toute"
        label(372) = "Aucune"
        ' ----------------------
        label(373) = "Nombre de note(s) à imprimer"

        ' Uses the description|pattern filter layout. 386 and 515 hold the same *.vcb pattern with
        ' different descriptions, so the three keys can show different wording for the same file
        ' type.
        label(374) = "Sauvegarde (*.vcb)|*.vcb"
        label(375) = "Enregistrez votre fichier de sauvegarde (crypté)"
        label(376) = "Restaurer vos donnée à partir de votre fichier de sauvegarde"
        label(377) = "Serveur Internet"
        label(378) = "Votre copie de sauvegarde"
        label(379) = "Ne pas conserver mon mot de passe en quittant."
        label(380) = "Faire une copie de sauvegarde sur le serveur Internet"
        label(381) = "Crypter vos données (recommandé)"
        label(382) = "Faire une copie de sauvegarde avant de quitter le logiciel"
        label(383) = "Enregistrer la sauvegarde sous..."
        label(384) = "Quitter"
        label(385) = "Choisissez un emplacement pour votre Base de données"
        label(386) = "fichiers velriNix (*.vcb)|*.vcb"
        label(387) = "Veuillez entrer le mot de passe de votre base de données :"
        label(388) = "Téléchargement de votre fichier de données"
        label(389) = "Restauration de votre fichier depuis la sauvegarde"
        label(390) = "Cryptage / Décryptage manuel"

        ' 392 to 394 label the activation details. 391, which falls between them numerically, is
        ' set near the top of this routine with the other file-menu text.
        label(392) = "Durée d'activation restante :"
        label(393) = "Votre compte :"
        label(394) = "Clé d'activation :"

        label(395) = "Sélectionnez le pays vers lequel vous souhaitez envoyer vos SMS :"
        label(396) = "créditer mon compte SMS"
        label(397) = "Mode manuel : saisissez le numéro de téléphone directement au format internation souhaité."
        label(398) = "saisissez le numéro au format international (ou vérifiez vos options)"
        label(399) = "code International :"

        label(400) = "Imprimer le dossier clinique"
        label(401) = "Version enregistrée"
        label(402) = "[Pas de réseau]"
        label(403) = "[Site en maintenance]"
        label(404) = "[La connexion a échoué]"
        label(405) = "[Période d'activation terminée]"
        label(406) = "[La clé est incorrecte]"
        ' 402 to 406 are complete bracketed status words. 407 opens a bracket it does not close,
        ' and 408 starts with the word for days and ends with a space. Those two only read
        ' correctly when joined with a number before 408 and more text after it.
        label(407) = "[Version enregistrée (illimitée) pour "
        label(408) = "jours pour "
        label(409) = "Félicitations ! votre version de velriNix est enregistrée"

        'Menu contextuel formulaire Fiche Technique
        '	Bouton aide contextuelle
        label(410) = "Motif de la consultation"
        label(411) = "Parents"
        label(412) = "mots-clefs"
        label(413) = "Masquer"
        label(414) = "Consulter l'étude de cas"
        label(415) = "Consulter l'anamnèse"
        label(416) = "Imprimer le dossier"
        label(417) = "Père :"
        label(418) = "Mère :"
        label(419) = "Adresse :"

        'Etiquette de la partie Anamnèse
        label(420) = "Notes"
        label(421) = "Evaluation de la motivation au changement :"
        label(422) = "Maladie physique / Autre(s) problème(s) :"
        label(423) = "Traitement(s) précédent(s) :"
        label(424) = "Evènement précipitant le(s) trouble(s) :"
        label(425) = "Bilans neuropsychologiques, résultats aux passations de tests psychologiques. Vous pouvez faire passer des tests en ligne à vos patients en utilisant Patient > questionnaire en ligne. VelriNix calculera automatiquement le résultat de la passation. N'oubliez pas d'indiquer la date de passation !"

        'Label sur les Menu
        'Footer Form Fiche Technique (onglet inf)
        label(426) = "Anamnèse"
        label(427) = "Analyse synchronique"
        label(428) = "Analyse Diachronique"
        label(429) = "Evaluation psychométrique"

        ' Label du memu premier onglet
        label(430) = "Nom prénom"
        label(431) = "Age"
        label(432) = "Téléphone"
        label(433) = "Orientation"
        label(434) = "Détail orientation"

        'Label sur le menu 2nd onglet : Description/ technique
        label(435) = "Voir la première fiche"
        label(436) = "Voir la fiche précédente"
        label(437) = "Position actuelle de la fiche"
        label(438) = "voir la fiche suivante"
        label(439) = "Voir la dernière fiche"
        label(440) = "Editer les bilans et/ou résultats des tests"
        label(441) = "Affiche l'aide du logiciel"
        label(442) = "Envoyer un message instantané à cette personne"
        label(443) = "Editer l'anamnèse de cette personne"
        label(444) = "Editer la fiche d'observation de cette personne"
        label(445) = "Imprimer le dossier clinique de cette personne"
        label(446) = "Créer une nouvelle fiche"
        label(447) = "Annuler la création de ma nouvelle fiche"

        'ObjetPatho
        label(448) = "Tous"         'Tous
        label(449) = "Utiliser la sélection --> " 'Tous la Selection -->

        '  Enregistemrent :
        label(450) = "Vous devez obtenir une clé d'activation pour pouvoir utiliser le logiciel. Allez sur le site www.gestion-cabinet.example."

        ' OPTIONS INFOBULLE
        label(451) = "Afficher les alertes de sécurité (recommandé)"
        'Option pour MS Money
        label(452) = "Paramètres d'exportation MS Money"
        'Option sur agenda / contact
        label(453) = "Gestion de votre agenda"
        label(454) = "Synchronisation des contacts Outlook"
        label(455) = "Synchronisation automatique à chaque création"

        '  SMS
        label(456) = "Gestion de vos envois de SMS"
        'description
        label(457) = "VelriNix va utiliser vos filtres actuels"
        '------------------------------------------------------------
        'Export MSMoney
        '------------------------------------------------------------
        'label title
        label(458) = "Information sur l'exportation"
        'label option
        label(459) = "Souhaitez vous le détail de vos recettes ? "
        'label 2
        label(460) = "Exportation de votre Livre de Compte"
        '------------------------------------------------------------
        '    Label option : date unique
        '------------------------------------------------------------
        'label
        label(461) = "J'utilise la date de votre dernière exportation "
        '------------------------------------------------------------
        '    ME.TEXT
        '------------------------------------------------------------
        'label
        label(462) = "Exportation de vos relevés"
        'option btn
        label(463) = "jusqu'à aujourd'hui"

        '------------------------------------------------------------
        '       Info bulle chronomètre
        '------------------------------------------------------------
        label(464) = "Chronomètre"
        '------------------------------------------------------------
        '       Info bulle Agenda
        '------------------------------------------------------------
        label(465) = "Je n'ai pas trouvé de Rendez vous pour les patients ci-dessous :"
        '----------------------------------------------------------------
        'Dernier fichier fermer
        '----------------------------------------------------------------
        label(466) = "Dernier fichier fermé."
        '----------------------------------------------------------------
        'Aucune base ouverte
        '----------------------------------------------------------------
        label(467) = "Aucune base en cours d'utilisation."
        '/* _______________________________________________________________________________ */
        '                               WORD
        '/* _______________________________________________________________________________ */
        '                               choix de la facture
        '/* _______________________________________________________________________________ */
        '                               info bulle charge Invoice
        '/* _______________________________________________________________________________ */
        label(468) = "Choisissez votre modèle Word"
        label(469) = "Vous devez sélectionner votre propre modèle (Document Word) que VelriNix utilisera pour établir vos documents (factures, bilans...). Pour plus d'information reportez vous à la documentation."
        label(470) = "Indiquez le préfixe à rejouter aux numéros de téléphone :"
        '-----------------------------------------------------------------------
        '       ONGLET2.Label
        '-----------------------------------------------------------------------
        'invoice
        label(471) = "Créer votre modèle de facture"
        label(472) = "Choix du modèle de facture"
        label(473) = "Facture sur une période donnée"
        label(474) = "Editer l'ensemble des factures"
        label(475) = "Editer les n dernières factures"
        ' 476 holds the word for the end of a range and 477 the word for its start. In reading
        ' order 477 comes before 476, the reverse of their numeric order.
        label(476) = "Au"
        label(477) = "Du"
        label(478) = "Facturation"
        label(479) = "Facture N°"
        '-----------------------------------------------------------------------
        '       ONGLET2.Tooltip
        '-----------------------------------------------------------------------
        'invoice
        label(480) = "Ouverture de votre fichier patients"
        '----------------------------------------------------------------------
        '       Affcihage du note de séance formulaire consultation
        '----------------------------------------------------------------------
        label(481) = "Aucune notes de séances."
        '----------------------------------------------------------------------
        '       Boucle Else PathooX sur fichepatient/fichetechnique
        '------------------------------------------------------------------------
        'PathoOForm (ou Object Patho)
        label(482) = "Vous n'avez pas fait de diagnostic pour ce patient"
        ' 483 and 484 are padded with spaces on both sides so they can sit between a count or a
        ' name and what follows it. For example, a count of 2 followed by 484 reads 2 comorbidité.
        label(483) = " et "
        label(484) = " comorbidité "
        '------------------------------------------------------------------------
        '       NonRenseigne
        '------------------------------------------------------------------------
        'Form Fiche Technique
        'Module GridPatient
        label(485) = "Non renseigné"

        label(486) = "Coordonnées téléphoniques non renseignées"
        label(487) = "Patient en cours de traitement."
        label(488) = "Patient don le traitement est terminé (ou ayant suspendu sa thérapie)."
        label(489) = "Aucun contact renseigné concernant les parents et/ou le tuteur."

        ' 490 to 492 are parts of contact lines. 491 joins two phone numbers. 492 follows an age
        ' and precedes a number, so 34 joined with 492 reads 34 ans. Tel : followed by the number.
        label(490) = "Téléphone : "
        label(491) = " ou "
        label(492) = " ans. Tel : "
        label(493) = "Père :"
        label(494) = "Mère :"
        label(495) = "Tuteur :"
        label(496) = "Adresse Parents / tuteur : "

        '   BackStages
        'Installer les modèles de documents.
        label(497) = "Installer les modèles de documents"
        ' Starts with a space so a count can be placed in front of it: 3 gives 3 Dossier(s)
        ' VIDE(S) supprimé(s).
        label(498) = " Dossier(s) VIDE(S) supprimé(s)."
        label(499) = "Editer une facture"
        label(500) = "Editer le dossier clinique"


        'labels sur le menu du Gridview Patients
        label(501) = "Dossier patient"
        label(502) = "Supprimer les dossiers patients vides"
        label(503) = "Assigner des questionnaires à un patient"

        'import Question (infobulle) :
        label(504) = "Aucun questionnaire n'a été donné"
        label(505) = "Questionnaire(s) disponible(s)"
        label(506) = "Questionnaire en cours de passation"
        label(507) = "La fonction questionnaire n'est pas disponible"
        'import Result  (info bulle) :
        label(508) = "Questionnaire(s) en cours"
        label(509) = "Questionnaire(s) terminé(s)"

        label(510) = "Vérifier les questionnaires administrés"
        label(511) = "Utiliser la fonctionnalité questionnaire"
        label(512) = "Questionnaire"
        label(513) = "Se souvenir de mon mot de passe"
        label(514) = "Administrer un/des questionnaire(s) à ce patient"
        'Backup
        label(515) = "Fichier de Sauvegarde (*.vcb)|*.vcb"
        label(516) = "Enregistrer votre fichier de sauvegarde"
        label(517) = "La dernière sauvegarde a été effectuée le "
        ' A number of days goes between 518 and 519: with 7, the joined text reads Me rappeler de
        ' faire une sauvegarde tous les 7 jours.
        label(518) = "Me rappeler de faire une sauvegarde tous les "
        label(519) = "jours."
        label(520) = "Sauvegarde automatique (à la fermeture)"
        label(521) = "Sauvegarde manuelle (fréquence variable)"
        label(522) = "Enregistrer les paramètres de sécurité"

        'Statusbar
        label(523) = "Sauvegarde :"

        'messagebox belt
        label(524) = "Vous n'avez pas fait de sauvegarde depuis "
        ' 524 and this entry surround a day count. With 12, they read Vous n'avez pas fait de
        ' sauvegarde depuis 12 jours, followed by the question.
        label(525) = " jours. Souhaitez vous faire une copie de vos fichiers maintenant ?"
        'Bouton Annuler
        label(526) = "Ne pas faire de sauvegarde de mes données."
        'panel
        label(527) = " | Sauvegarde à la fermeture "
        ' 527 to 531 are status-panel fragments that begin or end with a vertical bar and spaces.
        ' They can be chained one after another on one line, with a day count placed before 528.
        label(528) = " jours. "
        label(529) = " | Aucune Sauvegarde ! "
        label(530) = " | Norvège "
        label(531) = "| Sauvegarde tous les "

        'Formulaire options programme
        label(532) = "Options du programme"

        label(533) = "Utiliser MS Word installé sur votre système"

        'formulaire MisaAjour
        label(534) = "Une nouvelle version de VelriNix est disponible : "
        label(535) = "Téléchargez la mise à jour depuis le site Internet"

        'bandeau du formulaire
        label(536) = "Mise à jour gratuite."

        'Onglet audio relaxation
        'tableau propriété
        label(537) = "Fréquence"
        label(538) = "Durée"

        'info bulle sur les boutons
        label(539) = "Test"
        label(540) = "Début de la séance HH:"
        label(541) = "Durée de la séance :"
        label(542) = "Signalement mi-séance"
        label(543) = "Modulation alarme fin de la séance"

        'bouton info bulle
        label(544) = "Sauvegarde des paramètres"

        'status bar
        label(545) = "Prochain RDV dans :"
        label(546) = "Temps restant avant fin de la séance :"
        label(547) = "Démarrer"
        label(548) = "Chronomètre Séance"
        label(549) = "Modulation alarme mi-séance"

        'Tabs item
        label(550) = "Alarmes"
        label(551) = "Réglages"

        'backup
        label(552) = "La structure de la base de données n'a pas pu être mise à jour." & vbCrLf & "Contactez le service de maintenance."
        ' This entry is a complete RTF document. Its accented letters are written as RTF escape
        ' sequences, not as literal characters, so it only displays as formatted text where it is
        ' interpreted as RTF. The English loader stores plain text in this slot, so a reader of
        ' label(553) gets markup in French and plain text in English.
        label(553) = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1036{\fonttbl{\f0\fswiss\fprq2\fcharset0 Calibri;}{\f1\fnil\fcharset0 Calibri;}}" & vbCrLf &
            "{\colortbl ;\red255\green0\blue0;}" & vbCrLf &
            "{\*\generator Riched20 10.0.14393}\viewkind4\uc1 " & vbCrLf &
            "\pard\widctlpar\sa160\sl252\slmult1\f0\fs20 Il est temps de \cf1\b faire une sauvegarde de votre base de donn\'e9es\cf0\b0 . Quelques informations importantes\~avant de r\'e9aliser votre sauvegarde\~:\par" & vbCrLf &
            vbCrLf &
            "\pard\widctlpar\sa160\sl252\slmult1 - \ul Inutile de cr\'e9er plusieurs fichiers de sauvegardes\ulnone , vous pouvez \'e9craser la sauvegarde pr\'e9c\'e9dente\line - Utilisez toujours le m\'eame nom. Le logiciel rajoutera _sauvegarde \'e0 votre nom de fichier.\line - Cette archive \ul ne s\rquote ouvre qu\rquote avec l\rquote outil de restauration \ulnone de VelriNix\line - Cette archive sauvegarde TOUT (y compris vos pi\'e8ces jointes)\line - N'oubliez PAS votre mot de passe ! \line - Les sauvegardes doivent \'eatre si possible d\'e9plac\'e9es sur des supports amovibles (une cl\'e9 USB, un disque dur externe ou votre Cloud). Evitez de les mettre sur votre Bureau ou Dans Vos Documents. \par" & vbCrLf &
            vbCrLf &
            "\pard\sa200\sl276\slmult1\f1\fs22\lang12\par" & vbCrLf &
            "}"


        'Form_Custom_Export
        label(554) = "Pour ajouter un item, utilisez la dernière ligne puis validez avec la touche Entrée du clavier." & vbCrLf &
        "Pour Enregistrer cliquez sur le menu enregistrer." & vbCrLf &
        "Pour supprimer, clique droit sur la 1ere colonne."

        'MenuStrip

        label(555) = "Enregistrer"
        label(556) = "Actualiser"
        label(557) = "Quitter"

        'Form titre 
        label(558) = "Gestion des types d'approches"

        'DataGridview custom Approche
        label(559) = "Titre"
        label(560) = "Type d'approche"

        'MenuStrip_Option
        'Backup
        label(561) = "Liste"
        label(562) = "Mon diagnostic"
        'Customise Export Backup
        label(563) = "Supprimer"


        'Option
        label(564) = "Liste des Diagnostics idiosyncratiques"

        'Mise à jour de Patientgest
        label(565) = "Voulez vous rouvrir les dossiers de votre dernière session ?"

        'Maintenance base pour cette fonction
        label(566) = "Maintenance"
        ' Environment.NewLine adds the platform line break, a carriage return plus line feed on
        ' Windows, so the two sentences show on separate lines. Other entries get the same effect
        ' with vbCrLf or Chr(13) and Chr(10).
        label(567) = "Vous êtes sur le point de lancer une opération de maintenance sur votre base de données." & Environment.NewLine & "Cette opération peut prendre quelques minutes."
        label(568) = "L'opération de maintenance s'est correctement déroulée."
        label(569) = "L'opération de maintenance a rencontré une défaillance." & Environment.NewLine & "Vérifiez vos données ou utilisez votre sauvegarde."
        label(570) = "Relancez l'opération de maintenance." & Environment.NewLine & "Si vous continuez d'obtenir ce message, contactez le service support"


        'Selection multiple dans une datagridview
        label(571) = "Vous devez sélectionner une ligne (click gauche) avant d'éxécuter une action." + Environment.NewLine +
            "Pour sélectionner plusieurs ligne, utilisez la touche Ctrl+click gauche."
        label(572) = "Assistance"

        'Recovery
        label(573) = "Une erreur a été détectée dans votre fichier." & Environment.NewLine &
            "Utilisez le menu Options > Maintenance pour réparer et optimiser votre base de données"
        label(574) = "Correspondant"
        label(575) = "Origine"
        label(576) = "Approche"
        label(577) = "Diagnostic"
        label(578) = "Dernière consultation"
        label(579) = "File active (patients en cours de traitement)"
        label(580) = "Tous les patients (peut prendre quelques minutes)"
        label(581) = "Filtrés par origine :"
        label(582) = "Filtrés par diagnostic :"
        label(583) = "Filtrés par approche :"
        label(584) = "Afficher les filtres de sélection"
        label(585) = "Afficher les notes de séances"
        label(586) = "Ouvrir le dossier clinique"
        label(587) = "Mettre/retirer de la file active"
        label(588) = "Ouvrir les pièces jointes de ce dossier"
        label(589) = "Ouvrir les dossiers d'aujourd'hui"
        label(590) = "Ouvrir les dossiers sélectionnés"

        label(591) = "Facteurs déclenchants initiaux invoqués : "
        label(592) = "Facteurs historiques de maintien : "
        label(593) = "Données structurales possibles (génétique/personnalité) :"

        label(594) = "Supprimer cette consultation"
        label(595) = "Se souvenir de mon mot de passe"
        label(596) = "J'utilise le système diagnostic DSM"
        label(597) = "J'utilise les questionnaires en ligne"
        label(598) = "Afficher les alertes de sécurité"
        label(599) = "Choix des colonnes à afficher"
        label(600) = "Options avancées"
        label(601) = "Réparation de la base à l'ouverture"
        label(602) = "Tout fermer en quittant (plusieurs utilisateurs)"

        ' Another full RTF document, built line by line with vbCrLf between the RTF groups.
        ' Loadeng assigns nothing to index 603, so this text is only present after Loadfr has run.
        label(603) = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1036{\fonttbl{\f0\fnil\fcharset0 Calibri;}}" & vbCrLf &
            "{\colortbl ;\red192\green80\blue77;}" & vbCrLf &
            "{\*\generator Riched20 10.0.14393}\viewkind4\uc1 " & vbCrLf &
            "\pard\sa200\sl276\slmult1\cf1\b\f0\fs22\lang12 Un point requiert votre attention ! \cf0\b0\par" & vbCrLf &
            "Votre liste de patient est anormalement longue. Cela peut vouloir dire que vous devez retirer de cette file tous les patients qui ne viennent plus en consultation.\par" & vbCrLf &
            "Pour g\'e9rer votre liste de patient, utilisez le Menu Patients > Gestionnaire de File Active\par" & vbCrLf &
            "Une liste de patient trop longue peut impacter l'efficacit\'e9 et ralentir le logiciel.\par" & vbCrLf &
            "}"
    End Sub
    '__________________________________________________
    'loadMesgFR
    Public Shared Sub LoadMesgfr()
        ' Fills the private message table with French text for numbers 1 to 117. message calls it
        ' on every lookup when the setting is "fr" or anything other than "eng". Being Public, it
        ' can also be called directly, with the same effect on the shared table.
        _message(1) = "Une erreur est survenue lors de la création du fichier .QIF"
        ' Chr(13) alone is a carriage return without a line feed. Some entries use only Chr(13)
        ' and others use Chr(13) followed by Chr(10), so line breaks are not written the same way
        ' across messages.
        _message(2) = "Pour copier vos contacts, MS Office Outlook doit être ouvert." & Chr(13) & "Etes vous sûr de vouloir copier ces contacts dans votre liste de contacts outlook ?"
        _message(3) = "VelriNix n'a pu se connecter à MS Outlook. Vérifier que Outlook est ouvert puis relancer la procédure d'exportation"
        _message(4) = "VelriNix n'a exporté aucun contact car ils existent déjà."
        ' + and & are mixed in these messages. Between two strings both concatenate, but + with a
        ' numeric operand attempts addition, which matters if a non-text value is ever joined in.
        _message(5) = "Bonjour et Bienvenue dans l'application Clinic." & Chr(13) + Chr(10) + "Pour créer une nouvelle fiche utilisez le Menu Patient>Nouveau Patient"
        _message(6) = "Vos paramètres de connexion sont erronés."
        _message(7) = "Cliquez sur le bouton au bas du tableau pour enregistrer vos modifications"
        _message(8) = "Attention, le mot de passe et/ou le chemin sont inexacts." & Chr(13) & "Veuillez vérifier vos paramètres de connexion."
        _message(9) = "Attention, le test de connexion à la base a échoué. Vérifiez les Paramètres d'accès à votre base de données" & Chr(13) & "Voulez vous vraiment quitter ce panneau ?"
        _message(10) = "Vous devez indiquer l'endroit où se trouve votre base de données" + Chr(13) + _
            "Cliquez sur le bouton Parcourir ou Créer une nouvelle base (Menu > créer une nouvelle base vide)."
        _message(11) = "Votre mot de passe a été modifié."
        _message(12) = "Attention, votre mot de passe n'a pas pu être modifié. Vérifiez votre fichier de données."
        _message(13) = "Erreur de saisie. Veuillez resaisir votre nouveau mot de passe." & Chr(13) & "Le mot de passe doit comporter au moins 5 caractères."
        _message(14) = "Le mot de passe ne correspond pas à celui de votre base actuelle"
        _message(15) = "Les champs et les tables de votre base de donnée ont été mis à jour"
        _message(16) = "La mise à jour de votre base a échoué."
        _message(17) = "La connexion à votre base a réussi." & Chr(13) & _
            "Vous pouvez maintenant ouvrir votre base de données (Menu > Ouvrir)."
        ' Built by reading _message(17), so 17 must be assigned before this line. Moving 18 above
        ' 17 would make it start with an empty or stale value.
        _message(18) = _message(17) & Chr(13) & _
        "Le mot de passe actuellement utilisé est le mot de passe par défaut : velrinix" + Chr(13) & _
        "Nous vous conseillons de modifier ce mot de passe"
        _message(19) = "Le fichier local semble plus récent que votre fichier Distant." & Chr(13) & _
                "Etes vous sûr de vouloir écraser votre fichier local ?"
        _message(20) = "Etes vous sûr de vouloir décrypter votre fichier avec le mot de passe actuellement utilisé ?"
        _message(21) = "Le fichier distant semble plus récent que votre fichier local." & Chr(13) & _
            "Etes vous sûr de vouloir écraser le fichier distant ?"
        _message(22) = "le compte FTP n'est pas disponible. Réessayez ultérieutement."
        _message(23) = "Les paramètres de sécurité n'ont pas été pris en compte." & Chr(13) & _
            "Le mot de passe enregistré ne correspond pas à la base ouverte."
        _message(24) = "Le fichier n'était pas crypté."
        _message(25) = ""
        _message(26) = "Votre fichier n'a pas pu être créer." & Chr(13) + Chr(10) + "Contactez l'assistance technique."
        _message(27) = "Le fichier n'a pas été crypté. Vérifiez vos options ou utilisez le mode manuel."
        _message(28) = "Merci de votre soutien"
        _message(29) = "vérifiez votre connexion Internet. (Firewall ?)"
        _message(30) = "La fiche de ce patient n'a pas été enregistrée."
        _message(31) = "Vous avez déjà ouvert cet onglet."
        _message(32) = "Voulez vous quitter sans sauver les modifications."
        _message(33) = "Les dossiers joints doivent être enregistré dans un sous dossier" & Chr(13) & "Ils ne peuvent pas être enregistrés à la racine"
        _message(34) = "Les dossiers joints doivent être dans le dossier où se trouve votre base"
        _message(35) = "Si vous n'enregistrez pas vos modifications (*), elles seront perdues." & vbCrLf & "Voulez vous continuer ?"
        _message(36) = "Vous devez enregistrer le nouveau patient avant d'entrer son dossier clinique."
        _message(37) = "Les valeurs saisies ne sont pas valides"
        _message(38) = "vous avez déjà ouvert ce dossier"
        _message(39) = "La mise à jour n'a pas été effectuée"
        _message(40) = "Utilisez le bouton coller"
        _message(41) = "Il est impossible d'avoir deux consultations le même jour." & Chr(13) &
            "Modifiez la date de la consultation où revenez en arrière."
        _message(42) = "Voulez vous enregistrer vos modifications du/des dossiers cliniques ?"
        _message(43) = "Une recherche nécessite au moins un champs."
        _message(44) = "Cette recherche nécessite un nom."
        _message(45) = "Vous n'avez pas accès à cette fonctionnalité" + Chr(13) + _
                    "Veuillez vous enregistrer."
        _message(46) = "Voulez vous sauvegarder les modifications ?"
        _message(47) = "La date doit être inférieur ou égale à la date d'aujourd'hui"
        _message(48) = "Vous devez d'abord enregistrer les informations liées à ce patient avant de lui assigner des pièces jointes."
        _message(49) = "Pas de consultations lors de cette periode"
        _message(50) = "Une nouvelle version est disponible"
        _message(51) = "Le site est en maintenance. Veuillez réssayer plus tard."
        _message(52) = "Une nouvelle version est disponible. Voulez vous mettre VelriNix à jour maintenant ?"
        _message(53) = "Veuillez indiquer un répertoire de sauvegarde valide"
        _message(54) = "Cette fonctionnalité est indisponible (pb de connexion)"
        _message(55) = "Votre base a été restaurée avec succès." & Chr(13) + _
        "Attention : Les paramètres de sauvegardes ont été modifiés !" & Chr(13) + _
        "Vérifiez les Dans Options > Sécurité."
        _message(56) = "La restauration de votre base a échoué."
        _message(57) = "La sauvegarde sur le serveur distant a échoué, cette option a été désactivée."
        _message(58) = "Le SMS a bien été envoyé"
        _message(59) = "Le SMS n'a pas pu être envoyé"
        _message(60) = "Votre version n'est pas enregistrée"
        _message(61) = "Vérifiez votre texte, certains caractères accentués ou/et spéciaux ne sont pas autorisés"
        _message(62) = "Le mot de passe ne peut pas être vide"
        _message(63) = "vous devez entrer une clé pour pouvoir utiliser le logiciel." + Chr(13) + _
            "Vous pouvez en obtenir une gratuitement après vous êtes enregistré sur www.gestion-cabinet.example"
        _message(64) = "Vous n'avez pas enregistré votre logiciel ! " + Chr(13) + Chr(10) + _
            "Cliquez Sur Enregistrer VelriNix. Vous pouvez obtenir une clé d'activation gratuite sur le site Officiel :-)"
        _message(65) = "Les informations n'ont PAS pu être enregistrées dans votre base de données." + Chr(13) + _
            "Veuillez fermer l'application et réessayer."
        _message(66) = "Voulez vous ajouter au dossier l'ensemble des notes de séances ?"
        _message(67) = "VelriNix a détecté la présence d'un fichier temporaire. Ce fichier peut contenir des données plus récentes." & Chr(13) + Chr(10) + "Voulez vous écraser le fichier temporaire ?"
        _message(68) = "Attention, la base de données précédente n'a pas été protégée !"
        _message(69) = "Vous ne pouvez pas imprimer un dossier avant de l'avoir créé !"
        _message(70) = "Attention : Cette base de données est déjà ouverte." & Chr(13) & Chr(10) & _
            "Utilisez plutôt la commande Ouvrir 'Ouvrir votre base de donnée'"
        _message(71) = "VelriNix n'a pas pu effectué la copie de sauvegarde."
        _message(72) = "VelriNix ne s'est pas connecter à votre base de données."
        _message(73) = "La base prototype de VelriNix est endommagée." & Chr(13) & Chr(10) + "Réinstallez le logiciel."
        _message(74) = "Le mot de passe est incorrect et/ou " & Chr(13) & Chr(10) + "le fichier n'est pas un document VelriNix."
        _message(75) = "La chaine de connexion est erronée"
        _message(76) = "Le fichier n'existe pas"
        _message(77) = "La structure de la base est endommagée." & Chr(13) & Chr(10) & _
            "Consultez la rubrique Assistance de l'aide."
        _message(78) = "Voulez vous écraser le fichier actuel ?"
        _message(79) = "La procédure de sauvegarde et de sécurisation de vos données a été annulée"
        _message(80) = "Vous n'avez pas activé le système de SAUVEGARDE AUTOMATIQUE." + Chr(13) & Chr(10) & _
            "Pour désactiver cette alerte voir Option/Sécurité"
        _message(81) = "Vous n'avez pas activé le système de CRYPTAGE de vos données." + Chr(13) + Chr(10) + _
            "Une tierce personne est susceptible d'accéder aux données de vos patients !" + Chr(13) + Chr(10) + _
            "Pour désactiver cette alerte voir Option/Sécurité"
        _message(82) = "Une erreur est survenue pendant la suppression. vérifiez vos consultations."
        _message(83) = "Des consultations sont encore rattachées à ce patient." & Chr(13) & Chr(10) & _
            "Etes vous sûr de vouloir supprimer ce dossier et toutes les consultations rattachées ?"
        _message(84) = "Attention : La suppression d'un dossier complet est une opération irréversible. Souhaitez vous réellement supprimer ce dossier ?"
        _message(85) = "Pour pouvoir continuer, fermez l'onglet rattaché à ce patient." + Chr(13) + Chr(10) + _
            "Aide : Double cliquez sur l'onglet pour le fermer."
        _message(86) = "Il n'y a pas de données pour cette période."
        _message(87) = "Vous n'avez pas le droit de créer une séance antérieure à aujourd'hui."
        _message(88) = "Vous n'avez pas le droit de modifier vos notes de séances."
        _message(89) = "Vous devez d'abord fermer votre fichier actuel avant d'en créer un nouveau  !"
        _message(90) = "Vous n'avez pas de fichier ouvert."
        _message(91) = "Une erreur lors de la copie du fichier est survenue." + Chr(13) & Chr(10) + "contactez l'auteur en mentionnant ce descriptif (message 91)"
        _message(92) = "Vous devez avoir un modèle de facture au format MS Word." + Chr(13) & Chr(10) + _
            "Pour plus d'informations consultez l'aide"
        _message(93) = "Votre modèle a été enregistré dans le dossier _documents du répertoire de votre base de données."
        _message(94) = "Votre fichier patient est endommagé ou le format n'est pas valide." + Chr(13) + Chr(10) + _
            "Reportez vous au fichier d'aide pour corriger ce problème." + Chr(13) + Chr(10) + _
            "Si l'erreur persiste, contacter le support technique"
        ' enigma.defaultPass is concatenated in at the time this routine runs. Because message
        ' reruns the routine before every lookup, the text reflects that value as it stands at
        ' each call.
        _message(95) = "Votre nouvelle base de données a été créer correctement." + Chr(13) + Chr(10) + _
            "Cliquez sur Fichier Ouvrir pour y accéder." + Chr(13) + Chr(10) + _
            "N'oubliez pas de modifier le mot de passe par défaut (" + enigma.defaultPass + ")"
        _message(96) = "Ce fichier existe déjà." + Chr(13) + Chr(10) + _
            "La création d'une nouvelle base a été abandonnée."
        _message(97) = "Vous devez avoir un modèle pour votre dossier clinique au format MS Word." + Chr(13) + Chr(10) + _
            "VelriNix vous en propose un dans Démarrer > VelriNix."
        _message(98) = "Votre modèle d'exportation de dossier clinique a été enregistré."
        _message(99) = "Les dossiers rattachés à votre fichier ont été copiés"
        _message(100) = "Les pièces jointes n'ont pas été sauvegardées."
        _message(101) = "Il n'y a pas de fichiers associés à votre fichier patient"
        _message(102) = "La sauvegarde a bien été effectuée"
        _message(103) = "Attention, la sauvegarde n'a pas pu être effectuée. " + Chr(13) + Chr(10) + "Vérifier le répertoire de destination."
        _message(104) = "La sauvegarde a été annulée par l'utilisateur"
        _message(105) = "Le fichier de données est introuvable. la sauvegarde a été annulée"
        _message(106) = "Vos paramètres de sécurité ont été enregistrés"
        _message(107) = "Vous n'avez pas définie de stratégie de sauvegarde !!" + Chr(13) + Chr(10) + "Ceci peut vous éviter de perdre vos données. Pensez-y avant qu'il ne soit trop tard !"
        _message(108) = "L'application va être fermée pour permettre l'installation de la mise à jour." + Chr(13) + Chr(10) + "Vos données ne seront pas affectées par la mise à jour."
        _message(109) = "Le téléchargement de la mise à jour a échoué." + Chr(13) + Chr(10) + "Utilisez le lien pour télécharger la nouvelle version."
        _message(110) = "VelriNix n'a pas réussi à se connecter à Internet."
        _message(111) = "Cet item est utilisé. Il ne peut pas être supprimé"
        _message(112) = "La Liste a bien été enregistrée."
        _message(113) = "Aucune donnée à afficher." + Chr(13) + Chr(10) + "Modifiez vos critères de recherche ou créez un nouveau patient"
        _message(114) = "Une erreur est survenue pendant la sauvegarde."
        _message(115) = "La base de données est endommagée ou incompatible." & Chr(13) & Chr(10) &
            "Veuillez vous reporter au fichier d'aide." & Chr(13) & Chr(10) & "L'application VelriNix va maintenant se terminer."
        _message(116) = "La base de données doit être mise à jour. Souhaitez vous faire la mise à jour maintenant ?"
        ' 117 is the highest number this table fills. A request for 118 to 150 finds Nothing, and
        ' a number above 150 goes to the Catch in message.
        _message(117) = "Le modèle n'a pas été copié dans votre dossier personnel."
    End Sub
    ''' <summary>
    ''' Returns True only while a date decoded from My.Settings.typeLicence lies strictly after
    ''' today. Every other outcome, including any failure, returns False.
    ''' </summary>
    Public Shared Function prntlabel() As Boolean

        ' Every failure inside the block, whether in decoding, in conversion to Date or in the day
        ' arithmetic, ends in False. An absent or unreadable setting is therefore treated the same
        ' as an elapsed period.
        Try
            Dim dateenreg As Date
            ' The result of enigma.Decoding is assigned to a Date, so it must convert to a Date.
            ' If decoding or that conversion throws, the Catch below returns False.
            dateenreg = enigma.Decoding(My.Settings.typeLicence)
            Dim dateJour As Date = Date.Today
            ' DateDiff with DateInterval.Day counts days from dateJour to dateenreg, positive when
            ' the stored date is later. A stored date five days ahead gives 5; the same day gives
            ' 0; a past date gives a negative count. CInt narrows the Long result.
            Dim nbrJour As Integer = CInt(DateDiff(DateInterval.Day, dateJour, dateenreg))
            ' The test is strict: a count of 5 returns True, but 0, the last day itself, already
            ' returns False, as does any negative count.
            If nbrJour > 0 Then 'periode résiduel Ok
                prntlabel = True
            Else
                prntlabel = False
            End If

        Catch ex As Exception
            ' Failure is reported as False, not rethrown, so callers cannot tell an unreadable
            ' setting from an expired one.
            prntlabel = False
        End Try

    End Function
    ''' <summary>
    ''' English counterpart of Loadfr. It writes into the same shared tables under the same index
    ''' keys. Because it only overwrites, any key it leaves out keeps the French text from an
    ''' earlier Loadfr call, or Nothing if Loadfr never ran.
    ''' </summary>
    Private Shared Sub Loadeng()
        '__________________________________________________________________
        'table du calendrier
        journee(0) = "Sunday"
        journee(1) = "Monday"
        journee(2) = "Tuesday"
        journee(3) = "Wednesday"
        journee(4) = "Thursday"
        journee(5) = "Friday"
        journee(6) = "Saturday"

        nommois(0) = "January"
        nommois(1) = "February"
        nommois(2) = "March"
        nommois(3) = "April"
        nommois(4) = "May"
        nommois(5) = "June"
        nommois(6) = "July"
        nommois(7) = "August"
        nommois(8) = "September"
        nommois(9) = "October"
        nommois(10) = "November"
        nommois(11) = "Décember"

        '______________________________________________________________________________
        ' Menu format Label

        '   Fichier
        label(0) = "File"
        label(1) = "Open "
        label(2) = "Close the patient report file"

        '   Nouveau
        label(3) = "Create a new database"
        '   Options
        label(4) = "Options"
        '   A propos de
        label(5) = "About"
        '   Enregister
        label(6) = "Registering VelriNix"
        '   Crypt/Decypt manuel
        label(7) = "Manual crypting/decrypting (cf. Help)"
        '   Language
        label(8) = "Language"

        '_________________________________________________________________
        'Formulaire 'password'
        label(9) = "Enter your access code :"
        label(10) = "VelriNix : Office Therapy practice management software"
        '_________________________________________________________________
        'Formulaire Option
        'Titre
        label(11) = "Options"
        ' bande bleu
        label(12) = "Your database access parameters"
        label(13) = "Login password to access your database :"
        label(14) = "your database path :"
        label(15) = "Browse"
        label(16) = "Registering your access parameters"

        ' Bande Bleu
        label(17) = "Changing your database login password "
        label(18) = "Previous login password :"
        label(19) = "New login password :"
        label(20) = "Reenter your new login password :"
        label(21) = "Changing the login password"


        '_________________________________________________________________
        'Formulaire A propos de

        label(22) = "Help Quikstart"
        label(23) = "Close"

        '_________________________________________________________________
        'Formulaire Exportation
        label(24) = "VelriNix enables you to export your accounting to a Money/Quicken .qif file. To export successfully your data, please fill in all requested information :"
        label(25) = "Event notes : "
        label(26) = "Category  (for ex. employment status)"
        label(27) = "Sub-category (for ex. medical office) :"
        label(28) = "Saving your parameters"
        '_________________________________________________________________
        'formulaire exportation
        label(29) = "Download/Restore database from remote server"
        label(30) = "Upload/Save database on remote server"
        label(31) = "Data transfer information :"
        '_________________________________________________________________
        'formulaire Menu
        label(32) = "Choose one action"

        '_________________________________________________________________
        'formulaire Secu
        label(33) = "Velrinix start security"
        label(34) = "Velrinix start can be secured with user/password access control if needed to prevent any unauthorized access. This password can be different from the login password (shorter or easier to remind). Leave it blank if you are the unique user."
        label(35) = "Securing with password"
        label(36) = "Starting VelriNix directly"

        '_________________________________________________________________
        '   Info bulle: status au démarrage :
        label(37) = "Secured mode"
        label(38) = "Normal mode"

        '_________________________________________________________________
        'Fiche personnelle
        '	Ongglet
        label(39) = "My database"
        label(40) = "General"
        label(41) = "Portability"
        label(42) = "Sécurity"

        '	Bouton aide contextuelle du formulaire
        label(43) = "Patient list"
        label(44) = "Face sheet"
        label(45) = "Search by keywords in  base : :"

        label(46) = "Seach / Reload"

        '   Cadre du formulaire
        label(47) = "Personal information"
        label(48) = "Last name"
        label(49) = "First name"
        label(50) = "DoB :"
        label(51) = "Gender:"
        label(52) = "Telephone*"
        label(53) = "Address :"
        label(54) = "Zip code*"
        label(55) = "City :"
        label(56) = "Opening attachements  (document, test, scanner...)"


        '	Cadre Pathologie Psy
        ' Pathologie psy titre du cadre
        label(57) = "Help by diagnosis"
        ' Pathologie Psy Nbre de Pathologie
        label(58) = "Inscription :"

        '   Groupe Pathologie Axe I
        label(59) = "Primary diagnosis (Axis I)"  'Text.diag1 = Axe I
        label(60) = "Reason for the first consultation"  '(txt.Motif)

        '   Groupe Patho Axe II
        label(61) = "Help by diagnosis"

        '   Groupe sur la 1er Consultation
        label(62) = "First diagnosis"
        label(63) = "Primary diagnosis (Axis 1)" 'Text.diag1 = Axe I
        label(64) = "Reason for the first consultation" '(txt.Motif)
        label(65) = "Provider*"

        label(66) = "Consultation wiew"

        '____________________________________________________________________________________
        'Fiche technique
        'Bandeau Formulaire
        label(67) = "Clinical file"
        label(68) = "Anamnesis (double-click the text you want to modify)"
        label(69) = "Case study (double-click the text you want to modify)"
        label(70) = "Save the changes"
        label(71) = "Cancel"

        '___________________________________________________________________________________
        '   PanelInfoperso
        label(72) = "Patient information"
        label(73) = "outstanding"
        label(74) = "Current consultation date"
        label(75) = "New consultation"
        label(76) = "Progress notes history"
        label(77) = "Progress notes"
        label(78) = "See patient details"

        label(79) = "Consultation rate :"
        label(80) = "Method of payment :"
        ' As in the French loader, the currency is copied at load time and stays fixed until the
        ' loader runs again.
        label(81) = ClassVelriNix.devise
        label(82) = "Cheque no. :"

        label(83) = "Why you are not coming ?"

        'Footer consultation
        label(84) = "Information about payment :"
        label(85) = "Print"
        label(86) = "Save the report"


        ' Formulaire : report
        label(87) = "Activity report"
        'Filtré par Période
        label(88) = "Select by period"
        label(89) = "Entire time"
        label(90) = "Period :"
        label(91) = "From"
        label(92) = "to"
        label(93) = "Year :"
        'Filtré par Patient
        label(94) = "Select by patient "
        label(95) = "All"
        label(96) = "As an individual :"
        'Filtré par Type de Paiement
        label(97) = "Select by method of payment"
        label(98) = "All"
        label(99) = "Type"

        label(100) = "Selection display"
        ' Vue
        label(101) = "View"
        label(102) = "Chart"
        label(103) = "Generate a table"

        label(104) = "Display"
        label(105) = "Receipts"
        label(106) = "Consultations"

        label(107) = "Search statistics"

        ' Bouton d'Export
        label(108) = "Export to Excel"
        label(109) = "To .QIF"
        '_____________________________________________________________

        'bar de menu du TexBox
        label(111) = "Align right"
        label(112) = "Center"
        label(113) = "Align left"
        label(114) = "Outdent"
        label(115) = "Indent"

        label(116) = "Foreground colour"
        label(117) = "Strikeout"
        label(118) = "Underline"
        label(119) = "Italic"
        label(120) = "Bold"
        label(121) = "Undo"
        label(122) = "Cancel"
        label(123) = "Paste"
        label(124) = "Copy"
        label(125) = "Cut"

        'Barre de menu de Acceuil.
        label(126) = "Patient"
        label(127) = "Insert a new patient (Ctrl+N)"
        label(128) = "Close the Current consultation tab(Ctrl+W)"
        label(129) = "Export your list into Outlook (2003)"
        label(130) = "Export the current patient into Outlook (2003)"
        label(131) = "Activity report"


        'LstPatient
        label(132) = "Patient list display."
        label(133) = "Currently treated patients (Ctrl + A)"
        label(134) = "Patients treated or abord (Ctrl + H)"
        label(135) = "Full patient list (Ctrl + T)"
        label(136) = "Restricted mode."
        label(137) = "Activated, remaining days : "
        'statut
        label(138) = "A new version is available"
        label(139) = "Version : "

        label(140) = "Selected : "
        label(141) = " on a total amount "
        label(142) = " Séances : "

        'Toolbar
        label(143) = "New patient"
        label(144) = "Attach a document"


        ''___________________________________________________________________________________
        'MessageBox dans les Sub de l'application
        'Messages propres au listes
        label(145) = "There is currently no active patient."
        label(146) = "Select by active patient"
        label(147) = "There is currently no inactive patient."
        label(148) = "Select by hardship case"
        label(149) = "Your database contains no record."
        label(150) = "Patient list arranged in alphabetical order"
        label(151) = " according to your search)"
        label(152) = "(Active patients arranged by entering order )"
        label(153) = "To insert a new patient, click on the 'Patient' Menu then Click on Insert a new patient."


        ' __________________________________________________________________
        'MenuPiece Joint
        label(154) = "Open the patient attachment"
        label(155) = "Choose the patient file location."
        label(156) = "All the files|*.*"

        '______________________________________________________________________________________
        'label sur les grilles
        label(157) = "Last name"
        label(158) = "First name"
        label(159) = "Date of birth"
        label(160) = "Telephone"
        label(161) = "Zip code"
        label(162) = "Age"
        label(163) = "Active"
        label(164) = "Axis I"
        label(165) = "Axis II"
        label(166) = "Primary consultation"
        '______________________________________________________________________________________
        'Label sur le formulaire de sécurité
        label(167) = "Default password : "

        label(168) = "Start VelriNix without password. (Low security level)."
        label(169) = "You are required to enter your password to open VelriNix."

        label(170) = "You're quitting VelriNix. The data will not be encrypted"
        label(171) = "When you close VelriNix, database will be password encrypted. If you need more information, go to the help section."

        label(172) = "Portability enables a FTP transfer data to a secured server available anywhere. WARNING: only one file can be transferred in this way. If you need more information, go to the help section."

        'Formulaire ouvertures base
        label(173) = "Database (PatientsGest.mdb)|*.mdb"
        label(174) = "You`re not authorized to access the VelriNix server. Registration is necessary to activate the software (Menu > Register VelriNix)"
        label(175) = "*******  FTP account unavailable ********"
        label(176) = "Your database:"

        'info bulle dans securité  - FORM SECURITE dans l'ordre des labels
        label(177) = "You must enter a password to start VelriNix."
        label(178) = "You will not be required a password to start VelriNix. (Low security level)."
        label(179) = "You will not be required a password to start VelriNix. (Low security level)."
        label(180) = "You're quitting VelriNix. The data will not be encrypted"
        label(181) = "When you close VelriNix, database IS password encrypted. If you need more information, go to the help section."
        label(182) = "You will not be required a password to start VelriNix. (Low security level)."
        '___________________________________________________________________________
        ' label sur le Paiement : infos supplémentaire en dessous du tableau
        label(183) = "Payment receipts total amount: "
        label(184) = "Payment receipts amount : 0 " + ClassVelriNix.devise
        ' Holds only spaces where the French loader has a word, so text built from the same
        ' sequence of keys keeps its spacing in both languages.
        label(185) = "  "
        label(186) = " 0 " + ClassVelriNix.devise + " in cash."
        '____________________________
        label(187) = " " + ClassVelriNix.devise + " in cash."
        label(188) = "no unpaid"
        label(189) = " consultation(s) "
        label(190) = " Total amount "
        label(191) = "No previous consultation."
        label(192) = "No progress notes."
        label(193) = "Patient claim :"
        label(194) = "Clinical data :"
        label(195) = "Last progress notes :"
        label(196) = "Primary consultation date"
        label(197) = "Total number of seances :"
        label(198) = "Observations :"
        label(199) = "Sub-category (ex. Medical office) :"

        'Form Down Base
        label(200) = "There is no file on the remote server."
        label(201) = "Remote file ["
        label(202) = "] is newer than the local one["
        label(203) = "Local file ["
        label(204) = "Local and remote files have been synchronized["
        label(205) = "] is newer than the remote one["
        label(206) = "No data file."
        'Up base
        label(207) = "initializing connection"
        label(208) = "File transfer to the remote server has been sucessfull"
        label(209) = "File transfer has failed."
        label(210) = "File has been transferred : "
        label(211) = "Temporary local file erased."
        label(212) = "Downloading from the server has been completed."
        label(213) = "Registered under :"
        label(214) = "Impossible to connect. Check your Options"
        label(215) = "This operation has been cancelled by the user."
        label(216) = "Starting UPLOAD ."
        label(217) = "Please wait............."
        label(218) = "This operation has failed."
        label(219) = "Connection details are not available."
        label(220) = "The operation has been completed"

        label(221) = "Starting BACKUP."
        label(222) = "This operation has been successfully completed."
        label(223) = "This operation has failed."
        label(224) = "Connection details are not available."
        label(225) = "The operation has been completed"
        label(226) = "This operation has been cancelled by the user."

        'FORM DOWN Base
        label(227) = "Enter your remote database access password: "
        label(228) = "There is no file to upload!"
        label(229) = "Choose the location where you will be saving your database"
        label(230) = "Access file (*.mdb)|*.mdb"
        label(231) = "VelriNix is doing a backup of your database."
        label(232) = "No backup. "

        'Menu inport-export rich text box
        label(233) = "File"
        label(234) = "Export to"
        label(235) = "Print preview"
        label(236) = "Print"
        label(237) = "Close the editor"
        label(238) = "Edit"
        label(239) = "Cancel"
        label(240) = "Undo"
        label(241) = "Cut"
        label(242) = "Copy"
        label(243) = "Paste"
        label(244) = "Select all"
        label(245) = "Formatting"
        label(246) = "Police"
        label(247) = "Language"
        label(248) = "French"
        label(249) = "English"

        ''___________________________________________________________________________________''
        'Formulaire Enregistrement.
        'msgbox dans le chargement initial 
        label(250) = "Enter the activation key you got from the official Clinic site."
        label(251) = "Your Internet connection is not active. Registering VelriNix will not be possible."
        label(252) = "Connection failed. Please check your internet connection."
        label(253) = "Your activation key is incorrect or no longer valid. You must register to reveive the full featured version."
        label(254) = "Your acivation key is no longer valid. Click on out of date key to get a new one."
        label(255) = "This Web site is under maintenance. Please, try again later."
        'Bande bleu 
        label(256) = "Your computer is not connected to the network."
        label(257) = "This software is now activated for a "
        label(258) = " days period. You may now use VelriNix. Thanks for supporting us."
        label(259) = "Thanks for supporting us !"
        label(260) = "This software is now activated for a "
        label(261) = " days period."
        label(262) = "This Web site is under maintenance"
        label(263) = "Connection failed."
        label(264) = "Invalid activation key"
        label(265) = "Validy period came to an end (no longer valid)"
        label(266) = "I have lost my activation key"
        label(267) = "Get an activation key"
        label(268) = "Buy VelriNix"
        label(269) = "Enter your activation key* :"
        label(270) = "VelriNix registering window"
        label(271) = "Activation"
        ' _______________________________________________________________________________________''
        'formStatistiquePaiement
        'Titre du formulaire
        '_______________________________________________________________
        'label sur la grille de recherche stat
        label(280) = "Full time period:"
        label(281) = "Year :"
        label(282) = "Period :"
        label(283) = "From"
        label(284) = "to"
        label(285) = "Search criteria :"

        label(286) = "Select by period :"
        label(287) = "Select by patient:"
        label(288) = "All"
        label(289) = "As an individual"

        label(290) = "Select by method of payment"
        label(291) = "All"
        label(292) = "Method"

        label(293) = "Selection display"
        ' _______________________________________________________________
        'form Statistique Paiement
        'ongle Statistique
        label(294) = "Statistics"
        label(295) = "From the starting date:"
        ' Captured once at load time, exactly as in the French loader, so it shows the year in
        ' which FormOption last ran.
        label(296) = Now.Year.ToString
        ' _______________________________________________________________
        'form Statistique Paiement
        'graphique onglet
        label(297) = "View"
        label(298) = "Display"
        label(299) = "Comparison"
        label(300) = "Chart"
        label(301) = "Table"

        label(302) = "Payment receipts"
        label(303) = "Consultations"
        '___________________________________________________________________
        'Exportation vers Excel
        label(304) = "Without"
        label(305) = "With"
        label(306) = "Search statistics"
        label(307) = "Export to Excel"
        label(308) = "Vers.QIF"

        'Exportation vers Excel : Entete du tableau
        label(309) = "Last name"
        label(310) = "First name"
        label(311) = "Rate"
        label(312) = "Payment method"
        label(313) = "Cheque number"
        label(314) = "Date"

        ' Assigned ahead of 315 here too. The position of the statement has no effect on which
        ' slot it fills.
        label(325) = "Information about payment"

        'Export vers Word
        label(315) = "Payment receipts in " + ClassVelriNix.devise
        label(316) = "Day"
        label(317) = "Number of CONSULTATIONS"
        label(318) = "Month"
        label(319) = "Trimester"
        label(320) = "Semester"
        label(321) = "Year"


        label(322) = "Selection"
        label(323) = "Minimum"
        label(324) = "Optimum"

        'message d'alerte
        label(326) = "Select formatConsultdate field to generate chart"
        label(327) = " Select ConsultRate field to generate the receipt summary report in chart format."

        label(328) = "Number of patients (current year) :"
        label(329) = "Current consultations (current year) :"
        label(330) = "Number of performed consultations (current year) :"

        label(331) = "Number of consultations (current year) : "
        label(332) = "No still remaining unpaid"
        label(333) = "Total amount of unpaid in " + ClassVelriNix.devise + " : "
        label(334) = "Total amount of receipts in " + ClassVelriNix.devise + " : "
        label(335) = "Total receipt for the year in " + ClassVelriNix.devise + " : "

        label(336) = "Nb of results : "
        label(337) = "Search result : total amount in " + ClassVelriNix.devise + " : "

        'Titre
        label(338) = "Rapport d'activité"
        ' Aggenda google
        label(339) = "I use Google calendar"
        label(340) = "I don't use Google calendar"
        label(341) = "Google calendar configuration"
        label(342) = "Calendar view"
        label(343) = "Calendar access"
        label(344) = "Calendar private URL :"
        label(345) = "Google account:"
        label(346) = "Password :"
        label(347) = "Save your parameters"
        label(348) = "Account"
        label(349) = "You have no Google account"
        label(350) = "Create a Google account"
        label(351) = "Google calendar"
        label(352) = "Help"

        ' VERIFICATION & SECURITé SAISIE UTILISATEUR formulaire 'EntryForm'
        label(360) = "Name missing"
        label(361) = "First name missing"
        ' Reads the culture's short date pattern when this loader runs, so the hint matches the
        ' culture at that moment.
        label(362) = "Invalid date. Please use the following standard format : " + My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString
        label(363) = "Invalid e-mail"
        label(364) = "Invalid postal code"
        label(365) = "Invalid primary phone number. Use only digits and following punctuation marks +-)("
        label(366) = "Invalid secondary phone number"
        label(367) = "Please enter patient provider name"
        label(368) = "Please enter patient claim"
        label(369) = "Please enter patient gender"
        label(370) = "Invalid primary consultation date"

        label(371) = "all"
        label(372) = "none"
        label(373) = "Printed Progress Note(s)"

        'BackUp
        label(374) = "Backup file (*.vcb)|*.vcb"
        label(375) = "Save your Backup File (encrypted)"
        label(376) = "Restore your file from your backup file"
        label(377) = "Internet Server"
        label(378) = "your backup File"
        label(379) = "Protect your session with your database's password"
        label(380) = "Make a backup on Internet server (exit Velrinix)"
        label(381) = "Encrypt your file (recommanded)"
        label(382) = "Make a backup file on your computer (exit Velrinix)"
        label(383) = "Save your backup file...."
        label(384) = "Quit VelriNix"
        label(385) = "Please, select a directory for saved your restaured Database"
        label(386) = "velriNix Files (*.vcb)|*.vcb"
        label(387) = "Please, enter yout Database Password :"
        label(388) = "Downloading your database"
        label(389) = "Restore your Database from your backup"
        label(390) = "Manual Crypt/Decrypt"
        ' Same key as the entry set near the top of the French loader. Its position here only
        ' reflects where it was written, not a different slot.
        label(391) = "Open a new existed file..."
        label(392) = "Activation time left :"
        label(393) = "Mail account :"
        label(394) = "Activation Key :"

        label(395) = "please select the country for send your SMS (destination) :"
        label(396) = "Buy SMS"
        label(397) = "Manual mode : write your own international telephone number"
        label(398) = "Use the International telephone number or check your sms option"
        label(399) = "Internation country code :"
        'Print Banner
        label(400) = "Print clinical file"
        label(401) = "Registred Version"
        label(402) = "[Network Down]"
        label(403) = "[Our webste is updating. Try again later]"
        label(404) = "[Connexion has been shutdown]"
        label(405) = "[Please activate your version]"
        label(406) = "[Incorrect Activation Key]"
        label(407) = "[Unlimited Registration for "
        label(408) = "days for "
        label(409) = "Congratulation ! This version is registred."

        'Menu contextuel formulaire Fiche Technique
        '	Bouton aide contextuelle
        label(410) = "Prolems"
        label(411) = "Parents"
        label(412) = "Keywords"
        label(413) = "Hide"
        label(414) = "Show Case study"
        label(415) = "Show anamnesis"
        label(416) = "Print Clinical file"
        label(417) = "Dad :"
        label(418) = "Mother :"
        label(419) = "Adress :"

        'Etiquette de la partie Anamnèse
        label(420) = "Notes"
        label(421) = "Ongoing medical treatment :"
        label(422) = "Medical records :"
        label(423) = "Medical Story :"
        label(424) = "Psychological records :"
        label(425) = "Neuropsychologic and tests assessments. You can get online tests to your patients by using Patient> online questionnaire (in french only). VelriNix will calculate the result automatically. Do not forget to registered the date of assessments !"

        'Label sur les Menu
        'Footer Form Fiche Technique (onglet inf)
        label(426) = "Anamnesis"
        label(427) = "Case study"
        label(428) = "Previous Care"
        label(429) = "Assesment"

        ' Label du memu premier onglet
        label(430) = "Name"
        label(431) = "Age"
        label(432) = "Phone"
        label(433) = "Provider"
        label(434) = "About Provider"

        'Label sur le menu 2nd onglet : Description/ technique
        label(435) = "See first record"
        label(436) = "See previous record"
        label(437) = "Actual Position"
        label(438) = "See next record"
        label(439) = "See last record"
        label(440) = "Edit test assessments"
        label(441) = "Help me !"
        label(442) = "Send SMS"
        label(443) = "Edit anamnesis"
        label(444) = "Edit yours observations"
        label(445) = "Print this file"
        label(446) = "New file"
        label(447) = "Cancel new file"

        'ObjetPatho
        label(448) = "All"         'Tous
        label(449) = "Use The selection -->" 'Tous la Selection -->

        '  Enregisterement
        label(450) = "You must have your register keycode for using VelriNix. Please, visit our website."
        '-------------------------------------------------------------------------------
        ' VelriNix_Options
        'Gestion du mode alerte de message
        label(451) = "Display alert security (recommanded)"
        'Gestion des préférences d'exportation
        label(452) = "Export Settings for MS Money"
        'gestion pour Agenda / Contact
        label(453) = "Agenda settings"
        label(454) = "Synchronize Outlook's contacts"
        label(455) = "Synchronize at each new patient"
        'Gestion des préférences de SMS
        label(456) = "SMS Settings"
        '-------------------------------------------------------------------------------
        'Exportation MS Money _ choix filtre
        'descriptif
        label(457) = "VelriNix use yours filters"
        '-------------------------------------------------------------------------------
        'Exportation MS Money _ choix filtre
        'choix unique sur le detail
        '-------------------------------------------------------------------------------
        'label du titre
        label(458) = "Exportation Sign"
        'label du descriftif
        label(459) = "You want export the detail of your book of account ?"
        label(460) = "Export your book of account"
        '-------------------------------------------------------------------------------
        'Exportation MS Money 
        'choix unique sur la période
        '-------------------------------------------------------------------------------
        'label descriptif
        label(461) = "May i use the last date you use for this export ?"
        '-------------------------------------------------------------------------------
        'Exportation MS Money 
        'ME.TEXT
        '-------------------------------------------------------------------------------
        'label 
        label(462) = "Export your count"
        'option btn
        label(463) = "until today"
        '-------------------------------------------------------------------------------
        'info bulle 
        'chronomètre
        '-------------------------------------------------------------------------------
        'label
        label(464) = "Chronomètre"
        '-------------------------------------------------------------------------------
        'info bulle 
        'agenda
        '-------------------------------------------------------------------------------
        'label
        label(465) = "I don't find any appointment for this patient(s). Check It !"
        ''-------------------------------------------------------------------------------
        'info bulle 
        'ClosedBase
        '-------------------------------------------------------------------------------
        'label
        label(466) = "Last file Closed"
        'LABEL
        label(467) = "No Base loaded"

        '/* _______________________________________________________________________________ */
        '                               WORD
        '/* _______________________________________________________________________________ */
        '                                CHOIX DE LA FACTURE
        '/* _______________________________________________________________________________ */
        '                               INFO BULLE CHARGE INVOICE
        '/* _______________________________________________________________________________ */
        '                               TOOLTIP_buttonModel
        '/* _______________________________________________________________________________ */
        'LABEL
        label(468) = "Choose your Word Document Template"
        'LABEL
        label(469) = "You have to choice your Word document template for editing yours documents."
        label(470) = "Please choose your prefix :"
        '-----------------------------------------------------------------------
        '       ONGLET2.Label
        '-----------------------------------------------------------------------
        'invoice
        'LABEL
        label(471) = "Please, select your invoice model"
        'LABEL
        label(472) = "Invoice model"
        'RADIO
        label(473) = "Invoice over a given period"
        'RADIO
        label(474) = "Print all the invoices"
        'RADIO
        label(475) = "Publish(Edit) n last invoices"
        'LABEL
        label(476) = "To"
        label(477) = "From"
        label(478) = "Invoicing"
        label(479) = "Invoice #"
        '-----------------------------------------------------------------------
        '       ONGLET2.Tooltip
        '-----------------------------------------------------------------------
        'LABEL
        label(480) = "Opening of your file patient"
        '----------------------------------------------------------------------
        '       Affcihage du note de séance formulaire consultation
        '----------------------------------------------------------------------
        label(481) = "No Patient session report."
        '----------------------------------------------------------------------
        '       Boucle Else PathooX sur fichepatient/fichetechnique
        '------------------------------------------------------------------------
        'Form Fiche Patient
        'Module objet patho
        label(482) = "You did not make diagnosis for this patient"
        label(483) = " and "
        label(484) = " on axe II, "
        '------------------------------------------------------------------------
        '       NonRenseigne
        '------------------------------------------------------------------------
        'Form Fiche Technique
        'Module GridPatient
        label(485) = "Not informed"

        label(486) = "Not informed telephone number"
        label(487) = "Patient in the course of treatment."
        label(488) = "Patient whose treatment is ended (or having suspended its therapy)."
        label(489) = "No informed contact concerning the relatives(parents) and\or the guardian."

        'Label lsur dossier patient module doccumentBor
        label(490) = "Telephone : "
        label(491) = " or "
        label(492) = " years. Tel : "
        label(493) = "Father :"
        label(494) = "Mother :"
        label(495) = "Gardian :"
        label(496) = "Parent's adress : "


        '   BackStages
        'Installer les modèles de documents.
        label(497) = "Pick up your model of Clinical File"
        label(498) = " file(s) have been removed."
        label(499) = "Edit invoice"
        label(500) = "Edit clinical files"

        'labels sur le menu du Gridview Patients
        label(501) = "Patient File"
        label(502) = "Delete the empty patient files"
        label(503) = "Assign assessment to a patient (FR)"

        'import Question (infobulle) :
        label(504) = "No assessment was givenc(FR)"
        label(505) = "The patient ended his assessment(s)"
        label(506) = "Assessment in progress"
        label(507) = "Assessment in not available"
        'import Result  (info bulle) :
        label(508) = "Assessment in progress"
        label(509) = "Assessment ended"

        label(510) = "Check Assessments"
        label(511) = "I use assessment."
        label(512) = "Assessment"
        label(513) = "Remenber my password"
        ' After this entry the English loader moves straight to 517. 515 and 516 keep the French
        ' text if Loadfr ran earlier in the session, or Nothing otherwise.
        label(514) = "Assign assessment to this patient"

        'Backup
        label(517) = "Last Backup "
        '-----------------------------------------------------------------------
        '       AJOUT CHECK BOX COCHE AVEC MENU DEROULANT
        '-----------------------------------------------------------------------
        'label
        label(518) = "Remember me making a backup of my files every "
        'label
        label(519) = "days."
        label(520) = "Backup when Exit"
        'label
        label(521) = "Manual backup every selected times"
        'LABEL sur le bouton  bardebleu
        label(522) = "Save my security options"

        'Statusbar
        label(523) = "Backup File :"

        '-----------------------------------------------------------------------
        '       LABEL ET BTN SUR AFFICHAGE SI BACKUP PAS EFFECTUE DONT 
        '-----------------------------------------------------------------------
        'LABEL ATTENTION
        label(524) = "You didn't made any backup since "

        'LABEL ATTENTION
        label(525) = " days. Did you want make a bakcup of your files now ?"

        'BOUTON ANNULER
        label(526) = "Don't ask me again !"

        'LABEL PANEL STATUS SUR FONCTION AVEC MENU DEROULANT
        label(527) = " | Backup when Exit "
        label(528) = " days. "
        label(529) = " | No Backup ! "
        label(530) = " | Norway "
        label(531) = "| Backup job evey "

        'Formulaire options programme
        'titre
        label(532) = "VelriNix Setup"
        'Use MS Word (comme option pour exportation)
        label(533) = "Use MS Word on my system"
        'Form update version
        label(534) = "A new version of VelriNix is now available : "
        'bouton download
        label(535) = "Download the new version on our Internet website"
        'bandau titre
        label(536) = "Free update."

        'Onglet audio relaxation
        'tableau propriété
        label(537) = "Hz"
        label(538) = "delay"

        'info bulle sur les boutons
        label(539) = "Test"
        label(540) = "Start session at HH:"
        label(541) = "Duration :"
        label(542) = "alarm half time session"
        label(543) = "Alarm end of session"


        'bouton info bulle
        label(544) = "Save settings"
        'label status bar
        label(545) = "Next session in :"
        label(546) = "time remaining before end of session :"
        label(547) = "Start"
        label(548) = "Time assessment"
        label(549) = "Alarm half-time session"

        'Tabs
        label(550) = "Alarms"
        label(551) = "Settings"

        'message box
        label(552) = "Your DataBase isn't update." & vbCrLf &
        "Please contact the author."
        'backUp
        label(553) = "You didn't make Any Backup. We recommand you to make a Backup."

        'Form_Custom_Export
        label(554) = "For Add Item, use the last row and press Enter Key." + vbCrLf +
        "For Save Item, press Enter and Save Item Menu." + vbCrLf +
        "For Delete item, right click on first column."
        'MenuStrip
        label(555) = "Save"
        label(556) = "Reload"
        label(557) = "Quit without saving"

        'Form titre 
        label(558) = "Manage your approach model"

        'DataGridview custom Approche
        label(559) = "Title"
        label(560) = "Model"

        'MenuStrip_Option
        'Backup
        label(561) = "List"
        label(562) = "My diagnostic"
        'Customise Export Backup
        label(563) = "Delete"

        'Option
        label(564) = "idiosyncrasis Diagnostic"

        'Mise à jour de Patientgest
        label(565) = "Would you want resume your previous session ?"


        'Maintenance base pour cette fonction
        label(566) = "Maintenance"
        label(567) = "Do i run this operation ? This operation can take few minutes"
        label(568) = "Operation successfuly"
        label(569) = "Maintenance failure." & Environment.NewLine &
            "Please check your data or use your backup"
        label(570) = "Your database is corrupt." & Environment.NewLine & "Copy en past this log and send to VelriNix support team."

        'Selection multiple dans une datagridview
        label(571) = "You need to select a row with left click. If you want selected few lines, use Keyboard Ctrl + left click."
        label(572) = "Assistance"

        'Recovery
        label(573) = "Your Database is corrupt. Please run Maintenance in menu Options."

        label(574) = "Correspondant"
        label(575) = "Origine"
        label(576) = "Approche"
        label(577) = "Diagnostic"
        label(578) = "Dernière consultation"
        label(579) = "File active (patients en cours de traitement)"
        label(580) = "Tous les patients (peut prendre quelques minutes)"
        label(581) = "Filtrés par origine :"
        label(582) = "Filtrés par diagnostic :"
        label(583) = "Filtrés par approche :"
        label(584) = "Afficher les filtres de sélection"
        label(585) = "Afficher les notes de séances"
        label(586) = "Ouvrir le dossier clinique"
        label(587) = "Mettre/retirer de la file active"
        label(588) = "Ouvrir les pièces jointes de ce dossier"
        label(589) = "Ouvrir les dossiers d'aujourd'hui"
        label(590) = "Ouvrir les dossiers sélectionnés"

        label(591) = "Facteurs déclenchants initiaux invoqués : "
        label(592) = "Facteurs historiques de maintien : "
        label(593) = "Données structurales possibles (génétique/personnalité) :"

        label(594) = "Supprimer cette consultation"
        label(595) = "Remember my password"
        label(596) = "i use DSM"
        label(597) = "i use assessment online (french)"
        label(598) = "Display alerts logs"
        label(599) = "Choice items you need"
        label(600) = "Advanced options"
        label(601) = "Fixe database when i opened it"
        ' The English loader ends at 602. label(603), set only by Loadfr, keeps the French RTF
        ' text if French was loaded earlier, or Nothing otherwise.
        label(602) = "Closed all (if you are several users)"
    End Sub
    ''' <summary>
    ''' Fills the same private message table with the English set for numbers 1 to 117. message
    ''' calls it on every lookup when the setting is "eng". Slots it does not name are left as the
    ''' previous load set them.
    ''' </summary>
    Public Shared Sub LoadMesgeng()
        _message(1) = "An error occured while creating .QIF file"
        _message(2) = "To export your contact list, MS Office Outlook must be runnning." & Chr(13) + _
        "Do you really want to add these contacts to your Outlook contact list?"
        _message(3) = "VelriNix connection to MS Outlook could not be established. Make sure MS Outlook is running then try again."
        _message(4) = "No VelriNix contact list has been exported. This list already exists."
        _message(5) = "Hello and Welcome to the Clinic application." & Chr(13) + Chr(10) + "To create a new profile, choose the Patient Menu >New Patient"
        _message(6) = "Your connection parameters are invalid."
        _message(7) = "Click the Table button below to save changes."
        _message(8) = "Warning, password and/ro specified path is not valid." & Chr(13) + _
            "Check your connection parameters."
        _message(9) = "Warning, database connection test failed. Check your database access parameters" + Chr(13) + _
            "Do you really want to quit?"
        _message(10) = "Please specify your database location" + Chr(13) + _
        "Click Browse button or Create a new database (Menu > Create a new database)."
        _message(11) = "Your password had been changed."
        _message(12) = "Warning, your password has not been modified. Check your data file."
        _message(13) = "Typing error. Please, type your password again." & Chr(13) +
            "Password must be at least 5 characters."
        _message(14) = "The password you entered does not math your current database password."
        _message(15) = "Databse tables and fieds have been updated."
        _message(16) = "Database updating failed."
        _message(17) = "Connection to your databse has been established successfully." & Chr(13) & _
            "You may now open your database.(Menu > Open)."
        ' Like the French routine, this reads slot 17 and must stay after the statement that
        ' assigns it, or the message would start with stale text.
        _message(18) = _message(17) & Chr(13) & _
            "Your current password ist the default install password: velrinix " & Chr(13) & _
            "We strongly recommend you change it."
        _message(19) = "The local file has newer date then the remote file you want to install." & Chr(13) & _
        "Do you really want to overwrite it?"
        _message(20) = "Do you really want to uncrypt the database with the current user password?"
        _message(21) = "Le remote file has newer date than the local file." & Chr(13) & _
       "Do you really want to overwrite the remote file?"
        _message(22) = "FTP server acount is not available. Please, try again later."
        _message(23) = "Security parameters have not been taken into account." & Chr(13) & _
            "The registered password does not match with the open database."
        _message(24) = "File has not been uncrypted, Use the manual method."
        _message(25) = ""
        _message(26) = "Database generation failed." + Chr(13) + Chr(10) + "Sorry, you have to reinstall VelriNix."
        _message(27) = "File has not been uncrypted. Check your options or use the manual method."
        _message(28) = "Thank you for supporting us"
        _message(29) = "Check your Internet connection. (Firewall ?)"
        _message(30) = "This patient face sheet has not been saved."
        _message(31) = "This tab is already open."
        _message(32) = "Do you really want to quit without saving the changes."
        _message(33) = "Attached files must be stored in a subfolder" & Chr(13) & "They must be kept in separate folder from the root."
        _message(34) = "Attached files must be kept where your database is stored."
        _message(35) = "Le dossier a été modifié." + Chr(13) & Chr(10) + "Voulez vous enregistrer les modifications ?"
        _message(36) = "New patient must be registered prior to entering clinical file."
        _message(37) = "Typed values are invalid"
        _message(38) = "File is already open"
        _message(39) = "Update has not been performed"
        _message(40) = "Use the Copy button"
        _message(41) = "You are not allowed to enter two consultations on the same date."
        _message(42) = "Do you want to save clinical file(s) changes ?"
        _message(43) = "At least one field must be filled before clicking the Search button."
        _message(44) = "The Name field must be filled before clicking the Search button."
        _message(45) = "You are not allowed to use this function" + Chr(13) + _
            "Please register."
        _message(46) = "Do you want to save changes ?"
        _message(47) = "Specified date must be on or before today's date"
        _message(48) = "Prior to attaching documents, patient information must be saved."
        _message(49) = "No consultations during this time"
        _message(50) = "A new version is available"
        _message(51) = "Website not available. Try agen later."
        _message(52) = "Your version is out of date. Would You like Update your application Now ?"
        _message(53) = "Please select a valid path for your backup file"
        _message(54) = "This function is temporaly unable (check your connexion)"
        _message(55) = "Your Database has been restored successfully" & Chr(13) & _
            "warning : Your backup settings has been modified. Check there !"
        _message(56) = "The recovery has failed. Sorry."
        _message(57) = "Sorry, The FTP Backup has failed. The FTP backup's option have been disable."
        _message(58) = "Your SMS has been sent"
        _message(59) = "Your SMS is not delivrary. Sorry"
        _message(60) = "Unregistration Version"
        _message(61) = "Please check the name you use. Some chars are not allowed"
        _message(62) = "Please check your password"
        _message(63) = "You must enter your activation key for use velrinix." & Chr(13) & _
        "It's free, you must be registred on our website www.gestion-cabinet.example"
        _message(64) = "You must purchase an activation key for using velrinix. "
        _message(65) = "Unfortunatly we can't save your update." + Chr(13) + _
            "Please, close your application and retry."
        _message(66) = "Would you want print all yours notes ?"
        _message(67) = "would you want overwrite actual file ?"
        _message(68) = "Warning : Your previous BDD is not protected."
        _message(69) = "You can't print a file before save it !"
        _message(70) = "Warning : You have already open this file !"
        _message(71) = "VelriNix was not able to made the backup. Verify your Options"
        _message(72) = "VelriNix was not able to connect your file." & Chr(13) & Chr(10) & _
            "Verify your Options"
        _message(73) = "The file is damaged." & Chr(13) & Chr(10) + "Please, reinstall the software."
        _message(74) = "The password is not correc. " + Chr(13) + Chr(10) + "or this file is not compatible with this version of velrinix."
        _message(75) = "The connection string is not correct"
        _message(76) = "The file doesn't exist"
        _message(77) = "The database is update. " + Chr(13) + Chr(10) + "Use the tool of recovery of the menu Option if you find a bug."
        _message(78) = "Are you sure you want overwrite your file ?"
        _message(79) = "The backup's procedure of your data was cancelled"
        _message(80) = "The automatic backup is not actived" + Chr(13) + Chr(10) + "Check Option/Sécurity"
        _message(81) = "Vous n'avez pas activé le système de CRYPTAGE de vos données." + Chr(13) + Chr(10) + _
            "Une tierce personne est susceptible d'accéder aux données de vos patients !" + Chr(13) + Chr(10) + _
            "Pour désactiver cette alerte voir Option/Sécurité"
        _message(82) = "An error occur during the deleting. check your data."
        _message(83) = "Consultations are still connected with this patient. Be you sure to want to delete this file and all the connected consultations ?"
        _message(84) = "Warning : the deletion of a complete file is an irreversible operation. Wish to delete really this file?"
        _message(85) = "To be able to continue, close the tab connected with this patient (double-click on it)"
        _message(86) = "There are no data for this period."
        _message(87) = "Specified date must be on today."
        _message(88) = "You are not allowed to modified this consultation"
        _message(89) = "You must close your file before opening a newer !"
        _message(90) = "I can't find any file to close."
        _message(91) = "An error due to your security strategy of your system. Consult FAQ or the author"
        _message(92) = "You must assign an MS Word template." + Chr(13) & Chr(10) + _
            "Check In Start > VelriNix."
        _message(93) = "Your MS Word invoice is saving"
        _message(94) = "Your VelriNix document is crashed." + Chr(13) + Chr(10) + "You may lost your data."
        ' The current enigma.defaultPass value is joined in each time this routine runs, which is
        ' at every call to message.
        _message(95) = "Your new Patient's file is successful created." + Chr(13) + Chr(10) + _
            "Don't forget to change the default password (" + enigma.defaultPass + ")"
        _message(96) = "Thie file exist." + Chr(13) + Chr(10) + _
            "The creation of a new file was aborted."
        _message(97) = "You must have a MS Word template." + Chr(13) + Chr(10) + _
            "Check In Start > velriNix."
        _message(98) = "Your clinical doc template is successful created."
        _message(99) = "The folders attached to your database were copied"
        _message(100) = "The folders attached to your database can't be copied."
        _message(101) = "You have not folder attached to your database."

        _message(102) = "The backup is successful made."
        _message(103) = "Warning, the backup can't be made. " + Chr(13) + Chr(10) + "Check the destination folder."
        _message(104) = "The backup was aborted by user"
        _message(105) = "I do not find your databade. The backup process was aborted"
        _message(106) = "Your parameters of security were saved."
        _message(107) = "You do not have a backup strategy !." + Chr(13) + Chr(10) + "Check your Option/Sécurité"
        _message(108) = "VelriNix is now closing and being update."
        _message(109) = "The update process is not working." + Chr(13) + Chr(10) + "Please, use the link for downloading the new version."
        _message(110) = "Your Internet connexion may be not working."
        _message(111) = "This item can't be delete."
        _message(112) = "Your list has been saved."
        _message(113) = "Your DataBase is empty."
        _message(114) = "The copy of folders attached was aborted."
        _message(115) = "Your DataBase is damages." + Chr(13) & Chr(10) +
            "Please read help support."
        _message(116) = "The DataBase is damaged." & Chr(13) & Chr(10) +
            "Do i try to fix it ? (i need few minutes...)"
        _message(117) = "Le modèle n'a pas été copié dans votre dosser personnel."
    End Sub
    '____________________________________________________________________________________
    'Chargement des Messages BOX
    Public Shared Function message(ByVal noMessage As String, ByVal MsgBoxStyle As MsgBoxStyle) As MsgBoxResult
        ' message refills _message for the current language before looking anything up. A language
        ' change therefore takes effect at the next call without FormOption, at the cost of
        ' reassigning over a hundred strings each time.
        Dim texte As String = ""

        'Chargement des messages de SysMsgBox
        Select Case My.Settings.langue
            ' Exact values "fr" and "eng" choose the table. The Case Else below sends every other
            ' value to French.
            Case "fr"
                Call LoadMesgfr()
            Case "eng"
                Call LoadMesgeng()
            ' Same French fallback as FormOption, so an unknown setting gives French labels and
            ' French messages alike.
            Case Else
                Call LoadMesgfr()
        End Select

        ' The Try covers the conversion, the lookup and the dialog. A failure in any of them leads
        ' to the fallback dialog below.
        Try
            ' CInt accepts numeric text and rounds fractions to the nearest even integer, so "2.5"
            ' becomes 2 and "3.5" becomes 4. Text that is not a number throws and goes to the
            ' Catch.
            Dim no As Integer = CInt(noMessage)
            ' An index outside 0 to 150 throws IndexOutOfRangeException and is handled by the
            ' Catch. An index inside the range but without an entry, such as 0 or 120, yields
            ' Nothing without any exception.
            texte = _message(no)
            ' Once the text has been read, slots 78 and 79 are set to their French wording. Every
            ' call reloads the table before reading, so the next call replaces them again and the
            ' text shown is unaffected.
            _message(78) = "Voulez vous écraser le fichier actuel ?"
            _message(79) = "La procédure de sauvegarde et de sécurisation de vos données a été annulée"
            ' The dialog title is the fixed word Information in both languages. The MsgBoxResult
            ' for the button pressed is returned, so callers passing a Yes/No style can test the
            ' answer.
            Return MsgBox(texte, MsgBoxStyle, "Information")
        Catch ex As Exception
            ' If anything in the Try fails, the caller's raw argument is shown as the text
            ' instead. A non-numeric string passed in is therefore displayed as it is, with the
            ' same style and title.
            Return MsgBox(noMessage, MsgBoxStyle, "Information")
        End Try
    End Function

    '________________________________________________________________________
    Public Shared Function legende_recette(ByVal datedep As Date, ByVal datefin As Date) As String
        ' Builds a receipts caption for the range from datedep to datefin, reading the language
        ' setting at each call. It therefore follows the current language even if FormOption has
        ' not been rerun.
        Dim legende As String = ""

        Select Case My.Settings.langue
            Case "fr"
                ' French order is day, month, year, without zero padding. A start of day 5 month 3
                ' and an end of day 20 month 4 give RECETTES DU 5/3/ and AU 20/4/, each followed
                ' by the full year.
                legende = "RECETTES DU " & datedep.Day.ToString & "/" & datedep.Month.ToString & "/" & datedep.Year.ToString & _
                    " AU " & datefin.Day.ToString & "/" & datefin.Month.ToString & "/" & datefin.Year.ToString
            Case "eng"
                ' English order is month, day, year. The same two dates give RECEIPTS SINCE 3/5/
                ' and TO 4/20/, each followed by the year, so day 5 month 3 in French and month 3
                ' day 5 in English put the numbers in opposite places.
                legende = "RECEIPTS SINCE " & datedep.Month.ToString & "/" & datedep.Day.ToString & "/" & datedep.Year.ToString & _
                    " TO " & datefin.Month.ToString & "/" & datefin.Day.ToString & "/" & datefin.Year.ToString
            ' Unknown settings repeat the French text exactly.
            Case Else
                legende = "RECETTES DU " & datedep.Day.ToString & "/" & datedep.Month.ToString & "/" & datedep.Year.ToString & _
                    " AU " & datefin.Day.ToString & "/" & datefin.Month.ToString & "/" & datefin.Year.ToString
        End Select

        Return legende
    End Function
    '________________________________________________________________________
    Public Shared Function legende_nouveaux(ByVal datedep As Date, ByVal datefin As Date) As String
        ' Same pattern as legende_recette, for a caption about newly entered patients over the
        ' range. The two dates are used only for their day, month and year numbers.
        Dim legende As String = ""

        Select Case My.Settings.langue
            Case "fr"
                ' Uses the day/month/year order, so day 5 month 3 shows as 5/3 followed by the
                ' year.
                legende = "Nouveaux Patients enregistrés entre le " & datedep.Day.ToString & "/" & datedep.Month.ToString & "/" & datedep.Year.ToString & _
                    " et le " & datefin.Day.ToString & "/" & datefin.Month.ToString & "/" & datefin.Year.ToString
            Case "eng"
                ' Month/day/year order, as in the other English captions, and joined with the
                ' upper-case TO.
                legende = "New Patients between " & datedep.Month.ToString & "/" & datedep.Day.ToString & "/" & datedep.Year.ToString & _
                    " TO " & datefin.Month.ToString & "/" & datefin.Day.ToString & "/" & datefin.Year.ToString
            Case Else
                ' The fallback wording differs from the "fr" branch (entrés entre rather than
                ' enregistrés entre le), so an unrecognised setting does not produce exactly the
                ' French caption.
                legende = "Nouveaux Patients entrés entre " & datedep.Day.ToString & "/" & datedep.Month.ToString & "/" & datedep.Year.ToString & _
                    " et le " & datefin.Day.ToString & "/" & datefin.Month.ToString & "/" & datefin.Year.ToString
        End Select

        Return legende
    End Function
    '___________________________________________________________________________________
    Public Shared Function legende_consultation(ByVal datedep As Date, ByVal datefin As Date) As String
        ' Same layout as legende_recette, for a caption about the consultations in the range.
        ' Dates are built from their parts, so no culture setting affects the separators or the
        ' order.
        Dim legende As String = ""

        Select Case My.Settings.langue
            Case "fr"
                legende = "CONSULTATIONS DU " & datedep.Day.ToString & "/" & datedep.Month.ToString & "/" & datedep.Year.ToString & _
                    " AU " & datefin.Day.ToString & "/" & datefin.Month.ToString & "/" & datefin.Year.ToString
            Case "eng"
                ' Swaps day and month as the other English captions do: day 20 month 4 shows as
                ' 4/20.
                legende = "CONSULTATIONS SINCE " & datedep.Month.ToString & "/" & datedep.Day.ToString & "/" & datedep.Year.ToString & _
                    " TO " & datefin.Month.ToString & "/" & datefin.Day.ToString & "/" & datefin.Year.ToString
            Case Else
                legende = "CONSULTATIONS DU " & datedep.Day.ToString & "/" & datedep.Month.ToString & "/" & datedep.Year.ToString & _
                    " AU " & datefin.Day.ToString & "/" & datefin.Month.ToString & "/" & datefin.Year.ToString
        End Select

        Return legende
    End Function

    '____________________________________________________________________________________
    'Array des Mois - table
    Public Shared Function mois() As Array
        ' tabMois is first sized to twelve slots and then replaced wholesale by an array literal
        ' in each branch, so that first allocation never reaches the caller.
        Dim tabMois(11) As String

        ' All three branches assign the same twelve initials, so the language setting has no
        ' effect on the result.
        Select Case My.Settings.langue
            Case "fr"
                ' The same letter repeats, three J and two M and two A, so a caller can only tell
                ' the months apart by index. Index 0 is January, matching nommois.
                tabMois = New String() {"J", "F", "M", "A", "M", "J", "J", "A", "S", "O", "N", "D"}
            Case "eng"
                tabMois = New String() {"J", "F", "M", "A", "M", "J", "J", "A", "S", "O", "N", "D"}
            Case Else
                tabMois = New String() {"J", "F", "M", "A", "M", "J", "J", "A", "S", "O", "N", "D"}
        End Select

        ' The declared return type is Array rather than String(). A caller must cast it or use
        ' late binding to read the elements as strings.
        Return tabMois
    End Function
    'Array des Jours
    Public Shared Function jour() As Array
        ' Returns seven weekday initials, starting with Sunday, in the same order as journee. A
        ' DayOfWeek value can index the result directly, for example 1 for Monday giving L or M.
        Dim tabJour(6) As String

        Select Case My.Settings.langue
            Case "fr"
                ' M appears for both Tuesday and Wednesday, so the initial alone does not identify
                ' the day; the index does.
                tabJour = New String() {"D", "L", "M", "M", "J", "V", "S"}
            Case "eng"
                ' T and S each appear twice (Tuesday and Thursday, Sunday and Saturday), so, as in
                ' French, only the position distinguishes them.
                tabJour = New String() {"S", "M", "T", "W", "T", "F", "S"}
            Case Else
                tabJour = New String() {"D", "L", "M", "M", "J", "V", "S"}
        End Select

        Return tabJour
    End Function
End Class
