using System;
using Common_Core.Model.Kundendaten;
using Common_Core.Model.Calc_Mapper;
using Common_Core.Model.Adapter;
using Common_Base_Calc;
using Common_Base_Calc.Types.Finance;
using ZaldeNor;
using ZaldeNor.Zeitdaten.Input;
using ZaldeNor.Steuerersparnis.Input;
using ZaldeNor.Calc_Base_Versorgungswege.OutPut;
using ZaldeNor.Calc_Base_Versorgungswege.Input.Kernparameter;
using Common_Core.Model.Adapter.Zeitdaten.Input;
using Common_Core.Model.Adapter.Zeitdaten;
using Common_Core.Model.Adapter.Steuerersparnis.Input;
using Common_Core.Model.Adapter.Steuerersparnis;
using Common_Base_Calc.Util;
using Common_Base.Config;
using Common_Base.Application;
using Common_Base_Calc.Types.Enums;
using EvraRia.Collection;
using EvraRia.Util;

namespace Common_Core.Model.SzenarioDaten
{
	/// <summary>
	/// Segment 36 f체r Vorsorgewege RIESTER. (ersetzt Segment 35 RIESTER, das zwischenzeitlich auch f체r Vorsorgewege RISTER
	/// genutzt wurde.
	/// </summary>
	[Serializable]
	public class VersorgungsWegRiester : VersorgungswegRente
	{

		/// <summary>
		/// Shared calculation mapper, created once per instance from the configured class name;
		/// getRiesterMapper binds it to the current customer on each use.
		/// </summary>
		private readonly Calc_VersorgungswegRiester_Mapper riesterMapper;
		private Boolean kundeVerheiratet;
		private Riesterauswahl riesterauswahlPA;
		private Riesterauswahl riesterauswahlVI;
		private Decimal sparleistungPA;
		private Boolean hatKinderzulageVI = true;
		private Decimal hoeheKonstanterBeitragPA = -1;
		private Decimal hoeheKonstanterBeitragVI = -1;
			
		/// <summary>
		/// Standardkonstruktor.
		/// </summary>
		public VersorgungsWegRiester() :
			base()
		{

			// The type and the supported flag are set at construction. The marital-status cache is
			// filled only if the base constructor already provides a customer.
			setRententyp(Rententyp.RIESTER);
			riesterMapper = (Calc_VersorgungswegRiester_Mapper) ClassReference.instantiate(
				ConfigManager.getInstance().getApplicationSettings().getClassCalcVersorgungswegRiesterMapper());
			setSupported(ConfigManager.getInstance().getApplicationSettings().getUiSettings()
				.getVersorgungswege().isVersorgungswegRiesterSupported());

			if (getKunde() != null)
			{
				kundeVerheiratet = getKunde().isVerheiratet();
			}
		}

		/// <summary>
		/// Setzt den Kunden
		/// </summary>
		/// <param name="k">Ein Kunde</param>
		public override void setKunde(Kunde k)
		{
			base.setKunde(k);
			if (k != null)
			{
				// The marital status is cached here so that Kunde_DataChangedEvent can detect a
				// later change.
				kundeVerheiratet = k.isVerheiratet();
			}
		}


		/// <summary>
		/// Liefert den RiesterMapper
		/// </summary>
		/// <returns></returns>
		public Calc_VersorgungswegRiester_Mapper getRiesterMapper()
		{
			if (riesterMapper.getKunde() != getKunde())
			{
				riesterMapper.setKunde(getKunde());
			}
			return riesterMapper;
		}

		/// <summary>
		///  Schicht wird bezeichnung.
		/// </summary>
		/// <returns>Der String mit Bezeichnung</returns>
		public override String getSchichtBezeichnung()
		{
			return "Schicht 2";
		}

		/// <summary>
		/// Setzt das Attribut Ignore.
		/// </summary>
		/// <param name="value"></param>
		public override void setIgnore([System.Xml.Serialization.XmlIgnore] Boolean value)
		{
			base.setIgnore(value);
		}

		/// <summary>
		/// Liefert:
		/// <br />- true, wenn der Riester-Vorsorgeweg so ignoriert werden muss. </br>
		/// <br />- false, wenn Riester-Vorsorgeweg nicht so ignoriert werden muss. </br>
		/// </summary>
		/// <returns></returns>
		public override Boolean isIgnore()
		{
			// The option is ignored unless the VI's pension start age reaches the earliest
			// subsidised start age and at least the client or the spouse is eligible. Only when
			// both hold does the supported flag from the configuration decide.
			if (getKunde().getGrunddatenOutputs()
				.getRentenbeginnAlter(VIPA.VI) >= getKunde().getGrunddatenOutputs()
				.getFruehestesGefoerdertesRentenbeginnAlterRiester())
			{
				if (getKunde().getInteressent().isFoerderfaehig() || istEhegatteFoerderfaehig())
				{
					return !isSupported();
				}
			}

			return true;
		}

		/// <summary>
		/// Liefert:
		/// <br />- true, wenn der Riester-Vorsorgeweg durch den Kunden prinzipiell auswaehlbar ist </br>
		/// <br />- false, wenn der Riester-Vorsorgeweg durch den Kunden prinzipiell unauswaehlbar ist</br>
		/// </summary>
		/// <returns></returns>
		public override Boolean isVersorgungswegPrinzipiellAuswaehlbar()
		{
			// Same conditions as isIgnore and isUmsetzung but without the supported flag, so the
			// option can be selectable in principle while still being ignored.
			return getKunde().getGrunddatenOutputs().getRentenbeginnAlter(VIPA.VI) >= getKunde().getGrunddatenOutputs()
					.getFruehestesGefoerdertesRentenbeginnAlterRiester() && (getKunde().getInteressent()
					.isFoerderfaehig() || isEhegatteFoerderfaehig());
		}

		/// <summary>
		/// Liefert:
		/// <br />- true, wenn die Sparleistung automatisch auf den maximal foerderfaehigen Bedarf angepasst werden soll </br>
		/// <br />- false, wenn die Sparleistung nicht automatisch auf den maximal foerderfaehigen Bedarf angepasst werden soll</br>
		/// </summary>
		/// <returns></returns>
		public override Boolean isHatSparleistungMaximalFoerderbar()
		{
			return false;
		}

		/// <summary>
		/// Liefert:
		/// <br />- true, wenn der Ehegatte foerderfaehig ist </br>
		/// <br />- false, wenn der Ehegatte nicht foerderfaehig ist</br>
		/// </summary>
		/// <returns></returns>
		public Boolean isEhegatteFoerderfaehig()
		{
			// When the customer is not married, the short-circuit means the spouse object is never
			// read.
			return getKunde().isVerheiratet() && getKunde().getEhegatte().isFoerderfaehig();
		}

		/// <summary>
		/// Liefert:
		/// <br />- true, wenn dieser DVW den Riester-Vorsorgeweg umsetzbar ist </br>
		/// <br />- false, wenn dieser DVW den Riester-Vorsorgeweg nicht umsetzbar ist</br>
		/// </summary>
		/// <returns></returns>
		public override Boolean isUmsetzung()
		{
			// Same eligibility check as isIgnore. Only an eligible option defers to the base
			// implementation; otherwise it is never treated as implemented.
			if (getKunde().getGrunddatenOutputs()
				.getRentenbeginnAlter(VIPA.VI) >= getKunde().getGrunddatenOutputs()
				.getFruehestesGefoerdertesRentenbeginnAlterRiester())
			{
				if (getKunde().getInteressent().isFoerderfaehig() || istEhegatteFoerderfaehig())
				{
					return base.isUmsetzung();
				}
			}

			return false;
		}


		/// <summary>
		/// Liefert den Output des Versorgungsweges
		/// </summary>
		/// <returns>VersorgungswegeOutput</returns>
		public VersorgungswegeOutput getVersorgungswegRiester()
		{
			cleanUp();

			return getVersorgungswegeOutput();
		}

		/// <summary>
		/// Setzt die Riesterauswahl f체r den VI
		/// </summary>
		/// <param name="value">Ausgew채hlte Riesterart.</param>
		public void setRiesterauswahlVI(Riesterauswahl value)
		{
			this.riesterauswahlVI = value;
		}

		/// <summary>
		/// Liefert die Riesterart des Vorsorgeneheners.
		/// </summary>
		/// <returns>riesterArt</returns>
		public Riesterauswahl getRiesterauswahlVI()
		{
			// An existing Riester contract for the VI in the customer's pension situation
			// overrides the stored choice, unless the user has changed the contribution by hand.
			// The stored field is then neither read nor overwritten.
			if (getKunde() != null && !isBeitragDurchUserGeaendert()
				&& getKunde().getVersorgungssituation()
				.getVersorgungsweg(VersorgungswegType.RIESTER, VIPA.VI)
				.size() > 0)
			{
				return Riesterauswahl.RIESTER_VORSORGEWEG;
			}

			return riesterauswahlVI;
		}


		/// <summary>
		/// Setzt die Riesterauswahl fuer PA
		/// </summary>
		/// <param name="value">Ausgewaehlte Riesterart.</param>
		public void setRiesterauswahlPA(Riesterauswahl value)
		{
			this.riesterauswahlPA = value;
		}

		/// <summary>
		/// Liefert die Riesterart des Partners.
		/// </summary>
		/// <returns></returns>
		public Riesterauswahl getRiesterauswahlPA()
		{
			// Same override as for the VI, based on the PA's existing Riester contracts.
			if (getKunde() != null && !isBeitragDurchUserGeaendert()
				&& getKunde().getVersorgungssituation()
				.getVersorgungsweg(VersorgungswegType.RIESTER, VIPA.PA)
				.size() > 0)
			{
				return Riesterauswahl.RIESTER_VORSORGEWEG;
			}

			return riesterauswahlPA;
		}

		/// <summary>
		/// Setzt die Sparleistung des Partners.
		/// </summary>
		/// <param name="value">Sparleistung PA</param>
		public void setSparleistungPA(Decimal value)
		{
			// The field is written before the general setter, which writes it again and also marks
			// the option dirty and raises the change event.
			this.sparleistungPA = value;
			setSparleistung(VIPA.PA, sparleistungPA);
		}

		/// <summary>
		/// Liefert die Sparleistung des Partners.
		/// </summary>
		/// <returns>sparleistungPA</returns>
		public Decimal getSparleistungPA()
		{
			return sparleistungPA;
		}

		/// <summary>
		/// Setzt die Kinderzulage des Vorsorgeneheners.
		/// </summary>
		/// <param name="value"></param>
		public void setViHatKinderzulage(Boolean value)
		{
			// The change event is raised even when the value stays the same.
			Boolean old = hatKinderzulageVI;
			this.hatKinderzulageVI = value;
			doDataChangedEvent(old, hatKinderzulageVI);
		}

		/// <summary>
		/// Liefert die Kinderzulage des Vorsorgeneheners.
		/// </summary>
		/// <returns>hatKinderzulageVI</returns>
		public Boolean isViHatKinderzulage()
		{
			return hatKinderzulageVI;
		}

		/// <summary>
		/// Gibt die maximale Sparleistung aus, die der Kunde einzahlen kann oder 0, falls nicht definiert.
		/// </summary>
		/// <returns>Decimal</returns>
		public override Decimal getMaximaleSparleistung()
		{
			cleanUp();
			// cleanUp runs first so the output is current. Without a savings phase, 0 means that
			// no maximum is defined.
			if (getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().size() > 0)
			{
				return getVersorgungswegeOutput().getVersorgungGesamt().getAnsparphase().get(0)
					.getSparleistungMaximalFoerderbar();	
			}
			else
			{
				return 0;
			}
		}
	

		/// <summary>
		/// Setzt die Hoehe des gewaehlten konstanten Beitrags fuer den VI.
		/// </summary>
		/// <param name="value">double</param>
		public void setHoeheKonstanterBeitragVI(Decimal value)
		{
			Decimal old = hoeheKonstanterBeitragVI;
			this.hoeheKonstanterBeitragVI = value;	
			// The option is marked dirty only on a real change, but the change event is always
			// raised.
			if (old != hoeheKonstanterBeitragVI)
			{
				setDirty(true);
			}
			doDataChangedEvent(old, hoeheKonstanterBeitragVI);
		}

		/// <summary>
		/// Liefert die Hoehe des gewaehlten konstanten Beitrags des VI.
		/// </summary>
		/// <returns>hoeheKonstanterBeitragVI</returns>
		public Decimal getHoeheKonstanterBeitragVI()
		{
			// A value of zero or below means no constant contribution has been chosen yet (the
			// field starts at -1). In that case a default is derived instead of returning the
			// stored value.
			if (hoeheKonstanterBeitragVI <= 0)
			{
				// If the client has no existing Riester contract, the derived default is never
				// below the base amount. For example, with a base amount of 60 and an own
				// contribution of 45, the result is 60; with an own contribution of 120, it is
				// 120.
				if (getRiesterauswahlVI() != Riesterauswahl.RIESTER_VORSORGEWEG)
				{
					if (getEigenbeitrag(VIPA.VI) < GesetzlicheVorgaben.getSockelbetrag())
					{
						return GesetzlicheVorgaben.getSockelbetrag();
					}
					else
					{
						return getEigenbeitrag(VIPA.VI);
					}
				}
				else
				{
					return getEigenbeitrag(VIPA.VI);
				}
			}

			return hoeheKonstanterBeitragVI;
		}

		/// <summary>
		/// Setzt die Hoehe des gewaehlten konstanten Beitrags fuer den PA.
		/// </summary>
		/// <param name="value">double</param>
		public void setHoeheKonstanterBeitragPA(Decimal value)
		{
			Decimal old = hoeheKonstanterBeitragPA;
			this.hoeheKonstanterBeitragPA = value;
			if (old != hoeheKonstanterBeitragPA)
			{
				setDirty(true);
			}
			doDataChangedEvent(old, hoeheKonstanterBeitragPA);
		}

		/// <summary>
		/// Liefert die Hoehe des gewaehlten konstanten Beitrags des PA.
		/// </summary>
		/// <returns>hoeheKonstanterBeitragPA</returns>
		public Decimal getHoeheKonstanterBeitragPA()
		{
			// Same rule as for the VI: zero or below means no choice yet, so a default is derived
			// from the PA's own contribution and the base amount.
			if (hoeheKonstanterBeitragPA <= 0)
			{
				if (getRiesterauswahlPA() != Riesterauswahl.RIESTER_VORSORGEWEG)
				{
					if (getEigenbeitrag(VIPA.PA) < GesetzlicheVorgaben.getSockelbetrag())
					{
						return GesetzlicheVorgaben.getSockelbetrag();
					}
					else
					{
						return getEigenbeitrag(VIPA.PA);
					}
				}
				else
				{
					return getEigenbeitrag(VIPA.PA);
				}
			}

			return hoeheKonstanterBeitragPA;
		}

		/// <summary>
		/// Gibt zurueck, ob der Ehegatte foerderfaehig ist.
		/// </summary>
		/// <returns>boolean</returns>
		public Boolean istEhegatteFoerderfaehig()
		{
			// Identical in logic to isEhegatteFoerderfaehig; both are called in this class, so
			// they must be kept in step.
			return getKunde().isVerheiratet() && getKunde().getEhegatte().isFoerderfaehig();
		}

		/// <summary>
		/// Gibt die maximal foerderbare Sparleistung des Versorgungssubjekts angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public override Decimal getMaximalFoerderbareSparleistung(VIPA vipa)
		{
			// Without a customer, the current savings amount is returned as the maximum, so no cap
			// applies.
			Decimal ret = getSparleistungAktuellesJahr();
			if (getKunde() != null)
			{
				ret = getRiesterMapper().berechneSparleistungMaximalFoerderbar(this, getVersicherungsbeginnVI());
				// Side effect: when the maximum-savings flag is set, a current amount above the
				// subsidisable maximum is lowered to it and the option is marked dirty.
				if (isHatMaximaleSparleistung())
				{
					if (getSparleistungAktuellesJahr() > ret)
					{
						setSparleistungAktuellesJahr(ret);
						setDirty(true);
					}
				}
			}
			return ret;
		}

		/// <summary>
		/// Setzt die Sparleistung im aktuellen Jahr.
		/// </summary> 
		/// <param name="value">Decimal</param>
		public override void setSparleistungAktuellesJahr(Decimal value)
		{
			if (getKunde() != null)
			{

				// The old value is read before validation, so the change event reports the value
				// before the call even when the input is replaced.
				Decimal old = getSparleistungAktuellesJahr();

				// An invalid amount is not rejected. It is replaced by the maximum subsidisable
				// savings for the VI, which may itself trigger the capping logic above.
				if (istValideSparleistung(value, VIPA.VI))
				{
					base.setSparleistungAktuellesJahr(value);
				}
				else
				{
					base.setSparleistungAktuellesJahr(getMaximalFoerderbareSparleistung(VIPA.VI));
				}

				doDataChangedEvent(old, getSparleistungAktuellesJahr());
			}
			else
			{
				// Without a customer no validation is possible, so the value is stored unchanged
				// and no change event is raised.
				base.setSparleistungAktuellesJahr(value);
			}
		}

		/// <summary>
		/// berechne den Versorgungsweg.
		/// </summary>
		protected override void berechneVersorgungsweg()
		{
			if (getKunde() == null)
			{
				return;
			}
			// Without pension product parameters the calculation is skipped and the previous
			// output stays in place.
			if (getKunde().getBerechnungsparameter().getRentenprodukteParameter() != null)
			{
				IInputSteuerersparnis riesterSparleistung =
						new InputSteuerersparnis(getKunde());
				SteuerersparnisService steuerRies =
						new SteuerersparnisService(riesterSparleistung);

				// Time data are built separately for the VI and the PA, each from its own
				// insurance start and pension start year and with monthly payments. Both sets are
				// passed to the mapper.
				InputZeitdaten inputZeitdaten =
						new InputZeitdaten(getVersicherungsbeginnVI(), getRentenbeginnJahr(),
								ConfigManager.getInstance().getApplicationSettings()
										.getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
				ZeitdatenService zeitenVI =
						new ZeitdatenService(inputZeitdaten);

				inputZeitdaten =
						new InputZeitdaten(getVersicherungsbeginnPA(), getRentenbeginnJahrPA(),
								ConfigManager.getInstance().getApplicationSettings()
										.getSetzungAnsparjahre(), Zahlungsweise.MONATLICH);
				ZeitdatenService zeitenPA =
						new ZeitdatenService(inputZeitdaten);

				// The mapper call depends on argument order. The tax-saving total is spread into
				// yearly amounts starting at the VI's insurance start; the two zeros and the two
				// trailing nulls are passed as fixed values.
				setVersorgungswegeOutput(getRiesterMapper()
						.berechneRiester(VIPA.VI, getSparleistungAktuellesJahrAsBetrag(zeitenVI.getOutputZeitdaten()
										.getStartdatumAnsparphaseEndjahr(), zeitenVI.getOutputZeitdaten()
										.getAnzahlZahlungenEndjahr()), getZinsAnsparphase(), getZinsLeistungsphase(), 0,
								this, getRentenbeginnJahr(), getVerwaltungskostenSatz(), getAbschlusskostenSatz(),
								getAnzahlVerteiljahre(), getZahlungsweise(), getAusgabeaufschlagSatz(), getBeitragsZahlungsdauerVI(),
								getVersicherungsbeginnVI(), ConfigManager.getInstance().getApplicationSettings()
										.getSetzungAnsparjahre(), zeitenVI.getOutputZeitdaten(), zeitenPA.getOutputZeitdaten(),
								false,
								new ListJN<BetragDatum>(),
								ListHelper.getJahresWertBetragDatum(steuerRies
												.getOutputSteuerersparnis().getGesamtersparnis(), getVersicherungsbeginnVI()),
								steuerRies.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetz(), 0,
								steuerRies.getOutputSteuerersparnis().getSteuerersparnisAlterseinkuenftegesetzSchnitt(),
								null, null));
			}
		}


		/// <summary>
		/// Event der Kunde-Objekts.
		/// </summary>
		public override void Kunde_DataChangedEvent()
		{
			base.Kunde_DataChangedEvent();

			if (getKunde() == null)
			{
				return;
			}
			// The marital-status cache is compared with the customer on every data change. Only a
			// change of status resets the child-allowance assignment.
			if (getKunde().isVerheiratet() != kundeVerheiratet && !getKunde().isVerheiratet())
			{
				// After becoming single, the child allowance always goes to the VI.
				hatKinderzulageVI = true;
				kundeVerheiratet = false;

			}
			else if (getKunde().isVerheiratet() != kundeVerheiratet && getKunde().isVerheiratet())
			{
				// On marriage the child allowance goes to the VI when the client is male and to
				// the spouse when only the spouse is male. In every other case the previous
				// setting is kept.
				if (getKunde().getInteressent().getGeschlecht() == Geschlecht.M)
				{
					hatKinderzulageVI = true;
				}
				else if (getKunde().getEhegatte().getGeschlecht() == Geschlecht.M)
				{
					hatKinderzulageVI = false;
				}
				kundeVerheiratet = true;
			}
		}

		/// <summary>
		/// Gibt die Zulage angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getZulage(VIPA? vipa)
		{
			// The output phases are read at index 0 for the first year. An empty phase list yields
			// 0. A null vipa also yields 0, but only after the phase list has been checked.
			if (getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().get(0).getSonstigeFoerderung() : 0;
		}

		/// <summary>
		/// Gibt die Eigenbeitrag angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getEigenbeitrag(VIPA? vipa)
		{
			// Unlike the other getters, this one returns 0 when there is no output yet, because it
			// is also used for the default constant contribution.
			if (getVersorgungswegeOutput() != null)
			{
				if (getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() == 0)
				{
					return 0;
				}
				return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
						.getAnsparphase().get(0).getNettobeitragVorSteuerersparnis() : 0;
			}
			else
			{
				return 0;
			}
		}

		/// <summary>
		/// Gibt die Steuerersparnis angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getSteuerErsparnis(VIPA? vipa)
		{
			if (getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
					.getAnsparphase().get(0).getSteuerersparnis() : 0;
		}

		/// <summary>
		/// Gibt den Netto-Beitrag angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getNettoBeitrag(VIPA? vipa)
		{
			if (getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
					.getAnsparphase().get(0).getNettobeitrag() : 0;
		}

		/// <summary>
		/// Gibt den Brutto-Beitrag angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getBruttoBeitrag(VIPA? vipa)
		{
			// Only this value getter calls cleanUp first, so the gross contribution reflects the
			// latest inputs.
			cleanUp();
			if (getVersorgungswegeOutput().getVersorgung(vipa).getAnsparphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
					.getAnsparphase().get(0).getSparleistung() : 0;
		}

		/// <summary>
		/// Gibt die Steuerbelastung des ersten Rentenjahrs angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getRenteSteuerbelastungErstesJahr(VIPA? vipa)
		{
			if (getVersorgungswegeOutput().getVersorgung(vipa).getLeistungsphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
					.getLeistungsphase().get(0).getSteuerbelastung() : 0;
		}

		/// <summary>
		/// Gibt den KV-Beitrag des ersten Rentenjahrs angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getRenteKVBeitragErstesJahr(VIPA? vipa)
		{
			if (getVersorgungswegeOutput().getVersorgung(vipa).getLeistungsphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
					.getLeistungsphase().get(0).getSozialversicherungsbelastung() : 0;
		}

		/// <summary>
		/// Gibt die Nettorente des ersten Rentenjahrs angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getRenteNettoErstesJahr(VIPA? vipa)
		{
			if (getVersorgungswegeOutput().getVersorgung(vipa).getLeistungsphase().size() == 0)
			{
				return 0;
			}
			return vipa != null ? getVersorgungswegeOutput().getVersorgung(vipa)
					.getLeistungsphase().get(0).getNettorente() : 0;
		}
	

		/// <summary>
		/// Gibt den Typ der Riesterauswahl angegeben auf VI oder PA zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Riesterauswahl</returns>
		public Riesterauswahl getRiesterauswahl(VIPA? vipa)
		{
			if (vipa != null)
			{
				return vipa == VIPA.VI ? getRiesterauswahlVI() : getRiesterauswahlPA();
			}
			return Riesterauswahl.NICHT_ANGEGEBEN;
		}

		/// <summary>
		/// Setzt den Typ der Riesterauswahl angegeben auf VI oder PA.
		/// </summary>
		/// <param name="vipa"> Flag VI/PA</param>
		/// <param name="auswahl">Typ der Riesterauswahl</param>
		public void setRiesterauswahl(VIPA? vipa, Riesterauswahl auswahl)
		{
			if (vipa == null)
			{
				return;
			}

			Riesterauswahl old;
			if (vipa == VIPA.VI)
			{
				old = riesterauswahlVI;
				this.riesterauswahlVI = auswahl;
			}
			else
			{
				old = riesterauswahlPA;
				this.riesterauswahlPA = auswahl;
			}

			// Dirty is set and the event is raised even when the choice is unchanged; a null vipa
			// changes nothing.
			setDirty(true);
			doDataChangedEvent(old, auswahl);
		}

		/// <summary>
		/// Gibt die Sparleistung von Betrag gerechnet als Betrag abhaengig von Zeitdaten zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <param name="startdatumAnsparphaseEndjahr">Startdatum der Ansparphase im Endjahr</param>
		/// <param name="anzahlZahlungenEndjahr">Anzahl der Zahlungen im Endjahr</param>
		/// <returns>Betrag</returns>
		public Betrag getSparleistungAsBetrag(VIPA? vipa, DateTimeJN startdatumAnsparphaseEndjahr
				, int anzahlZahlungenEndjahr)
		{
			if (vipa == null)
			{
				return new Betrag();
			}
			
			if (vipa == VIPA.VI)
			{
				return getSparleistungAktuellesJahrAsBetrag(startdatumAnsparphaseEndjahr,anzahlZahlungenEndjahr);
			}
			else
			{
				// The PA amount runs from the calculation year through the end of the PA's payment
				// duration. For example, with a calculation year of 2020 and a duration of 10, it
				// covers 2020 to 2029.
				return new Betrag(sparleistungPA, getBeitragsDynamikPA(), AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
                        AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(getBeitragsZahlungsdauerPA() - 1).getYear());
			}
		}

		/// <summary>
		/// Gibt den Wert des konstanten Beitrag abhaengig von VI und PA zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Decimal</returns>
		public Decimal getHoeheKonstanterBeitrag(VIPA? vipa)
		{
			if (vipa != null)
			{
				return vipa == VIPA.VI ? getHoeheKonstanterBeitragVI() : getHoeheKonstanterBeitragPA();
			}
			else
			{
				return 0;
			}
		}

		/// <summary>
		/// Setzt den Wert des konstanten Beitrag abhaengig von VI und PA.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <param name="hoeheKonstanterBeitrag">double</param>
		public void setHoeheKonstanterBeitrag(VIPA? vipa, Decimal hoeheKonstanterBeitrag)
		{
			if (vipa == null)
			{
				return;
			}
			if (vipa == VIPA.VI)
			{
				setHoeheKonstanterBeitragVI(hoeheKonstanterBeitrag);
			}
			else
			{
				setHoeheKonstanterBeitragPA(hoeheKonstanterBeitrag);
			}
		}

		/// <summary>
		/// Gibt den Beitrag VI oder PA als Betrag zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns>Betrag</returns>
		public Betrag getHoeheKonstanterBeitragAsBetrag(VIPA? vipa)
		{

			if (vipa != null)
			{
				if (vipa == VIPA.VI)
				{
					// The year range is built from the calculation date plus payment duration
					// minus one, the same way as for the PA savings amount above.
					return new Betrag(getHoeheKonstanterBeitragVI(), getBeitragsDynamik(),
						AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
							AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(getBeitragsZahlungsdauerVI() - 1).getYear());
				}
				else
				{
					return new Betrag(getHoeheKonstanterBeitragPA(), getBeitragsDynamikPA(),
						AppContextProvider.getApplicationContext().getBerechnungsdatum().getYear(),
							AppContextProvider.getApplicationContext().getBerechnungsdatum().addYears(getBeitragsZahlungsdauerPA() - 1).getYear());
				}
			}
			else
			{
				return new Betrag();
			}
		}

		/// <summary>
		/// Gibt die Sparleistung des Versorgungswegsubjekts angegeben in Euro zurueck.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <returns></returns>
		public Decimal getSparleistung(VIPA? vipa)
		{
			if (vipa != null)
			{
				return vipa == VIPA.VI ? getSparleistungAktuellesJahr() : getSparleistungPA();
			}
			else
			{
				return 0;
			}
		}

		/// <summary>
		/// Setzt die Sparleistung des Versorgungswegsubjekts in Euro.
		/// </summary>
		/// <param name="vipa">Flag VI/PA</param>
		/// <param name="sparleistung"></param>
		public void setSparleistung(VIPA? vipa, Decimal sparleistung)
		{
			if (vipa == null)
			{
				return;
			}

			if (vipa == VIPA.VI)
			{
				setSparleistungAktuellesJahr(sparleistung);
			}
			else
			{
				Decimal old = sparleistungPA;
				this.sparleistungPA = sparleistung;
				setDirty(true);
				doDataChangedEvent(old, sparleistungPA);
			}
		}

		/// <summary>
		/// Setzt Attribute die fuer die gefoerderten Vorsorgewege ausreichen, 
		/// fuer den VI auf einmal.
		/// </summary>
		/// <param name="auswahlVI">Riesterauswahl</param>
		/// <param name="hoeheKonstanterBeitragVI1">double</param>
		/// <param name="produktVariante">ProduktVariante (enum)</param>
		/// <param name="hatKinderzulageVI1">boolean</param>
		public void setValues(Riesterauswahl auswahlVI, Decimal hoeheKonstanterBeitragVI1, 
			ProduktVariante? produktVariante, Boolean hatKinderzulageVI1)
		{
			// The VI choice and the child allowance are written directly without change events.
			// Only the constant contribution goes through its setter, which marks dirty on change
			// and raises an event.
			this.riesterauswahlVI = auswahlVI;
			this.setProduktVariante(produktVariante);
			this.hatKinderzulageVI = hatKinderzulageVI1;
			setHoeheKonstanterBeitragVI(hoeheKonstanterBeitragVI1);
		}

		/// <summary>
		/// Setzt Attribute die fuer die gefoerderten Vorsorgewege ausreichen, 
		/// fuer den VI oder PA auf einmal.
		/// </summary>
		/// <param name="auswahlVI">Riesterauswahl</param>
		/// <param name="hoeheKonstanterBeitragVI1">double</param>
		/// <param name="auswahlPA">Riesterauswahl</param>
		/// <param name="hoeheKonstanterBeitragPA1">double</param>
		/// <param name="produktVariante">ProduktVariante (enum)</param>
		/// <param name="hatKinderzulageVI1">boolean</param>
		public void setValues(Riesterauswahl auswahlVI, Decimal hoeheKonstanterBeitragVI1, 
			Riesterauswahl auswahlPA, Decimal hoeheKonstanterBeitragPA1,	ProduktVariante? produktVariante, 
			Boolean hatKinderzulageVI1)
		{
			this.riesterauswahlVI = auswahlVI;
			// The PA fields are assigned directly, so setting the PA contribution here neither
			// marks the option dirty nor raises an event.
			this.hoeheKonstanterBeitragPA = hoeheKonstanterBeitragPA1;
			this.riesterauswahlPA = auswahlPA;
			this.setProduktVariante(produktVariante);
			this.hatKinderzulageVI = hatKinderzulageVI1;
			setHoeheKonstanterBeitragVI(hoeheKonstanterBeitragVI1);
		}

		#region Properties

		/// <summary>
		/// Die Riesterauswahl fuer den VI
		/// </summary>
		public Riesterauswahl RiesterauswahlVI
		{
			get { return getRiesterauswahlVI(); }
			set { setRiesterauswahlVI(value); }
		}

		/// <summary>
		/// Die Riesterauswahl fuer den PA
		/// </summary> 
		public Riesterauswahl RiesterauswahlPA
		{
			get { return getRiesterauswahlPA(); }
			set { setRiesterauswahlPA(value); }
		}

		/// <summary>
		/// Die Sparleistung des PA
		/// </summary>
		public Decimal SparleistungPA
		{
			get { return getSparleistungPA(); }
			set { setSparleistungPA(value); }
		}

		/// <summary>
		/// Hat Vorsorgehener Kinderzulage
		/// </summary>
		public Boolean ViHatKinderzulage
		{
			get { return isViHatKinderzulage(); }
			set { setViHatKinderzulage(value); }
		}

		/// <summary>
		/// Die HoeheKonstanterBeitrag als Decimal-Wert fuer den VI
		/// </summary>
		public Decimal HoeheKonstanterBeitragVI
		{
			get { return getHoeheKonstanterBeitragVI(); }
			set { setHoeheKonstanterBeitragVI(value); }
		}

		/// <summary>
		/// Die HoeheKonstanterBeitrag als Decimal-Wert fuer den PA
		/// </summary>
		public Decimal HoeheKonstanterBeitragPA
		{
			get { return getHoeheKonstanterBeitragPA(); }
			set { setHoeheKonstanterBeitragPA(value); }
		}

		#endregion Properties
	}
}
