Imports TORTERIO.XMLStructure

''' <summary>
''' The plug-in's database access. Every member takes the data source first.
''' </summary>
Public Class Dblayer

    Public Enum Vertragzuweisung
        Auftragnehmer
        Auftraggeber
    End Enum

    Public Shared ReadOnly Property EMailAbteilungsleitung As String
        Get
            Throw New NotImplementedException()
        End Get
    End Property

    Public Shared Function GetVTypen(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetVertraege(ds As TORTERIODataSource, vertragstyp As String, gueltig As Boolean, abgelaufen As Boolean, bearbeitung As Boolean, neuausschreibung As Boolean, zusatzFilter As Boolean, fromWI As Boolean, assignHID As String, alleVertraege As Boolean, datumVon As Date, datumBis As Date, datumFilterAktiv As Boolean, preisVon As Double, preisBis As Double, preisFilterAktiv As Boolean, laufzeitendeNichtBestaetigt As Boolean, showVersicherung As Boolean) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetVertragsID(ds As TORTERIODataSource) As Integer
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetDokumente(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub DeleteVertrag(ds As TORTERIODataSource, vertragID As Integer, typ As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub DeletePMtoVertrag(ds As TORTERIODataSource, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub CopyVertrag(ds As TORTERIODataSource, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub InsertFilterIntoSchema(ds As TORTERIODataSource, filterName As String, filter As String, userID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetDokumenteZuVertraegen(ds As TORTERIODataSource, vertragIDs As String) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetStatusAlle(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetLiegenschaften(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function InsertVertrag(ds As TORTERIODataSource, status As String, bezeichnung As String, laufzeitVon As Date, laufzeitBis As Date, typ As String, laufzeitVonAktiv As Boolean, laufzeitBisAktiv As Boolean, assignHID As String, fromWI As Boolean, rkvid As String) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Shared Sub UpdateRKVID(ds As TORTERIODataSource, rkvid As String, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateLeistungsempfaenger(ds As TORTERIODataSource, leistungsempfaenger As String, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function InsertAnsprechpartner(ds As TORTERIODataSource, firmenID As Integer, ansprechpartner As String, email As String, mobil As String, anmerkung As String) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetAnsprechpartner(ds As TORTERIODataSource, firmenID As Integer, vertragID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub UpdateAnsprechpartner(ds As TORTERIODataSource, dr As DataRow, firmenID As Integer, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub DeleteAnsprechpartner(ds As TORTERIODataSource, autoid As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetAuftragnehmerGeber(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetAuftragnehmerByID(ds As TORTERIODataSource, firmenID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetAuftragnehmerZugewiesen(ds As TORTERIODataSource, firmenID As Integer) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Shared Sub DeleteAuftragnehmer(ds As TORTERIODataSource, firmenID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateAuftragZuweisung(ds As TORTERIODataSource, art As Vertragzuweisung, vertragID As Integer, firmenID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateDatenFirma(ds As TORTERIODataSource, firmenID As Integer, firma As String, strasse As String, telefon As String, fax As String, email As String, firmenbuchnr As String, uidNr As String, referenznr As String, aranr As String, ort As String, plz As String, mobil As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateBemerkung(ds As TORTERIODataSource, bemerkung As String, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateStatusBetriebskosten(ds As TORTERIODataSource, vertragID As Integer, status As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateVersicherung(ds As TORTERIODataSource, vertragID As Integer, kategorie As String, art As String, polizze As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetPreistypen(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetPreistypArten(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub InsertUpdatePreisTyp(ds As TORTERIODataSource, dr As DataRow, isNew As Boolean)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub DeletePreisTyp(ds As TORTERIODataSource, preisTypID As Guid)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetPreishistorie(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub InsertPreishistorie(ds As TORTERIODataSource, vertragID As Integer, preis As Double, preisVon As Date, preisTypID As Guid)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdatePreisHistorie(ds As TORTERIODataSource, dr As DataRow)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub DeletePreisHistorie(ds As TORTERIODataSource, autoid As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetLetztePreishistorie(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As Double
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetActValueDate(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As String
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetActAnmerkung(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As String
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetIndexArt(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetJahreToIndexart(ds As TORTERIODataSource, indexUID As Guid) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetDistinctJahreToIndex(ds As TORTERIODataSource, indexUID As Guid, basisjahr As String) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub UpdateIndexValues(ds As TORTERIODataSource, dr As DataRow)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetIndexMitBasisJahren(ds As TORTERIODataSource, indexUID As Guid) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetIndexValues(ds As TORTERIODataSource, indexUID As String, basisjahr As String, jahr As Integer, monat As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetLastIndexValues(ds As TORTERIODataSource, indexUID As String, basisjahr As String) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetSchwellenwerte(ds As TORTERIODataSource, index As Integer, anpassungsjahr As Integer, anpassungsmonat As Integer, steigerung As Double) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetAuftraegeByVertragsId(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function InsertAuftrag(ds As TORTERIODataSource, vertragID As Integer, auftrag As String, auflagenTyp As Integer) As Integer
        Throw New NotImplementedException()
    End Function
    Public Shared Function DeleteAuftrag(ds As TORTERIODataSource, autoid As Integer) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Shared Function LoadDGVersicherungsrisiko(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function InsertVersicherungsrisiko(ds As TORTERIODataSource, vertragID As Integer, risiko As String) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetZusaetzlicheLiegenschaftenByVertragsID(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub InsertZusaetzlicheLiegenschaften(ds As TORTERIODataSource, vertragID As Integer, liegID As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function DeleteZusaetzlicheLiegenschaften(ds As TORTERIODataSource, autoid As Integer) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetBearbeiterAlle(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetCountDokumenteLiegenschaft(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer) As DataRow
        Throw New NotImplementedException()
    End Function
    Public Shared Sub AddOption(ds As TORTERIODataSource, optionVon As Date, optionBis As Date, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetOptionen(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub DeleteOption(ds As TORTERIODataSource, autoid As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateOption(ds As TORTERIODataSource, autoid As Integer, vertragID As Integer, gezogen As Boolean, optionVon As String, optionBis As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateOptionDatumNeuausErinnerung(ds As TORTERIODataSource, neuausschreibung As Date, optionVon As Date, optionBis As Date, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateOptionDatumNeuausErinnerungLoeschen(ds As TORTERIODataSource, vertragID As Integer)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub InsertSchlagwortDef(ds As TORTERIODataSource, schlagwort As String, art As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Sub UpdateDocSchlagwort(ds As TORTERIODataSource, doc As TORTERIO.BLL.Documents.Document, schlagwort As String, art As String, spalte As String)
        Throw New NotImplementedException()
    End Sub
    Public Shared Function GetDistinctSchlagwoerter(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer, spalte As String) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetDokumenteBySchlagwort(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer, schlagwort As String, schlagwort2 As String, ohneSchlagwort As Boolean, ohneSchlagwort2 As Boolean) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function LoadPruefkennzeichenData(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function LoadKostenstelle(ds As TORTERIODataSource) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Sub UpdateVertraege(ds As TORTERIODataSource, status As String, bezeichnung As String, laufzeitVon As Date,
            laufzeitBis As Date, vertragID As Integer, verfahrensart As String, auftragswert As Double,
            zuschlag As Date, neuausschreibung As Date, kuendigungsmoeglichkeit As String, typ As String,
            erinnerung As Date, liefertermin As Date, inBearbeitung As Boolean, bearbeiter As String,
            laufzeitVonAktiv As Boolean, laufzeitBisAktiv As Boolean, erinnerungAktiv As Boolean,
            zuschlagAktiv As Boolean, lieferterminAktiv As Boolean, neuausschreibungAktiv As Boolean,
            sichtbarFuerAlle As Boolean, lieferterminText As String, leistungsempfaenger As String,
            preisanpassung As Date, preisanpassungAktiv As Boolean, firma As String, fromWI As Boolean,
            vertragsart As String, vertragsbereich As String, jahresvolumen As String,
            wiederkehrendeZahlung As String, zustaendigePerson As String, auftragswertNetto As Double,
            projektleiter As String, beendigungsgrund As String, az As String, datumVertrag As Date,
            datumVertragAktiv As Boolean, zahlunsmodalitaet As String, gekuendigtVon As String,
            vertragGekuendigt As Boolean, kuendigungsdatum As Date, kuendigungsdatumAktiv As Boolean,
            laufzeitEnde As Boolean, laufzeit As Integer, laufzeitText As String, mindestlaufzeit As Date,
            mindestlaufzeitAktiv As Boolean, nrExtern As String, orgeinheit As String, kuendigungWann As Integer,
            kuendigungWannText As String, geKuendigtZum As String, kuendigungAm As Date,
            kuendigungAmAktiv As Boolean, befristet As Boolean, vertragsPruefKennzeichen As String,
            kostenstelle As String, url As String, betreibskostenAnmerkung As String, betriebskostenDatum As Date,
            betriebskostenDatumAktiv As Boolean, bankgarantieBis As Date, bankgarantieBisAktiv As Boolean,
            bankgarantieVon As Date, bankgarantieVonAktiv As Boolean, bankgarantieHoehe As Decimal,
            bankgarantieAnmerkung As String)
        Throw New NotImplementedException()
    End Sub

    Public Shared Sub UpdateDatenMietflaechenmanagement(ds As TORTERIODataSource, vertragID As Integer, mieteltMV As String, kuendigungFuer As String,
            kuendigungsVerzichtVM As String, kuendigungsVerzichtMieter As String, parkplatzkosten As String,
            kostenParkplatz As String, ust As String, zusaetzlicheM2 As String, kaution As String,
            parkplaetze As String, waehrung As String, baukostenzuschuss As String, pauschale As String,
            datumBaukostenzuschuss As Date, kuendingungsfrist As String, kuendigungsfristZum As String,
            kuevVM As Date, kuevM As Date, anwedungsbereich As String, bestandsrecht As String,
            indexregelung As String, indexberechnung As String, datumBaukostenzuschussAktiv As Boolean,
            kuevVMAktiv As Boolean, kuevMAktiv As Boolean, bkAkonto As String, saleAndLeaseBack As Boolean,
            instandhaltung As String, anzahlParkplatz As String, verkaufsorganisation As String,
            vertriebsweg As String, sparte As String)
        Throw New NotImplementedException()
    End Sub

    Public Shared Sub UpdateDatenMietflaechenmanagementVELDATEC(ds As TORTERIODataSource, vertragID As Integer, ortMiete As String, unterzeichnung As String,
            kuendigungsverzicht As String, indexBasisjahr As String, steigerung As Double,
            schwellenwertPlus As Double, schwellenwertMinus As Double, indexueberpruefung As String,
            faszikelnummer As String, monatUeberpruefung As Integer, monatManuelleUeberpruefung As String,
            jahr As Integer, monat As Integer, ueberpruefung As Boolean, anteileGB As String)
        Throw New NotImplementedException()
    End Sub

    Public Shared Sub UpdateVersicherungsevidenz(ds As TORTERIODataSource, vertragID As Integer, praemienzahler As String, verwaltendeAbt As String,
            versicherungsnehmer As String, markler As String, kennzeichen As String, versichertesObjekt As String,
            inventarnummer As String, hubraum As String, kw As String, bonus As String, fahrzeugart As String,
            fahrgestellnummer As String, zusatzinformation As String, erstzulassungAktiv As Boolean,
            erstzulassung As String, anmeldungAktiv As Boolean, anmeldung As String, abmeldungAktiv As Boolean,
            abmeldung As String, ummeldungAktiv As Boolean, ummeldung As String, typ As String)
        Throw New NotImplementedException()
    End Sub

End Class
