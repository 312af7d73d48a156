/*
 * Computes statutory pension insurance (RV) contributions and rates and writes them to the output
 * object. calculate validates the input, sets the gross values and dispatches by insurance status.
 * berechnePflichtversichert sends mandatory members on to the apprentice, employee or
 * self-employed path, and the first two partly rely on base-class methods. Voluntary members and
 * self-employed members without a regular contribution share berechneFreiwillig, which bills the
 * whole contribution to the member. For SELBSTSTAENDIG_PFLICHT, the employee gross is reset to
 * zero after the calculation, overwriting any value set earlier.
 */
namespace ZaldeNor.Sozialversicherung.SV2018
{
	using ZaldeNor.Sozialversicherung.Input;
	using ZaldeNor.Sozialversicherung.Output;

	using Common_Base_Calc.Types.Enums;

	using EvraRia.Util;

	public class CalculatorRV : BaseCalculatorAVRV2018<IInputRV>
	{
		public CalculatorRV(IInputRV input, IOutputSV output)
			: base(input, output)
		{
		}

		public void calculate()
		{
			if (this.validateInput())
			{
				switch (this.input.getVersicherungsstatus())
				{
					// Exempt members get zero contributions and rates; no gross values are
					// written.
					case VersicherungsstatusAVRV.FREI:
						this.output.setBeitragAN(0);
						this.output.setBeitragAG(0);
						this.output.setBeitragGesamt(0);
						this.output.setBeitragssatzAN(0);
						this.output.setBeitragssatzAG(0);
						break;

					case VersicherungsstatusAVRV.FREIWILLIG:
						this.output.setBruttoAN(this.input.getSVBrutto());
						this.output.setBruttoAG(this.input.getSVBrutto());

						// berechneFreiwillig may replace BruttoAN with the clamped base.
						berechneFreiwillig();

						break;

					case VersicherungsstatusAVRV.PFLICHT:
						// Zero gross yields zero contributions without reaching
						// berechnePflichtversichert, which keeps SVBrutto positive inside
						// berechneArbeitnehmer.
						if (this.input.getSVBrutto() == 0)
						{
							this.output.setBeitragAN(0);
							this.output.setBeitragAG(0);
							this.output.setBeitragGesamt(0);
							this.output.setBeitragssatzAN(0);
							this.output.setBeitragssatzAG(0);
						}
						else
						{
							if (this.input.isIstAzubi())
							{
								this.output.setBruttoAN(this.input.getSVBrutto());
							}
							else
							{
								this.output.setBruttoAN(SV_Tools.getGleitzonenEntgelt(this.input, this.kernparameter));
							}

							this.output.setBruttoAG(this.input.getSVBrutto());
							this.berechnePflichtversichert();
						}

						break;
					// Other statuses write nothing here.
					default:
						break;
				}

				///Pflichtversichert, aber Bruttoarbeitsentgelt 0 
				/// Gewerbetreibender | freier Mitarbeiter bei Arbeitgeber (Mindestbeitrag)
				if (this.input.getPflichtversorgung() == Pflichtversorgung.SELBSTSTAENDIG_PFLICHT)
				{
					///Kein Bruttoarbeitsentgelt 
					this.output.setBruttoAN(0);
				}
			} ///if
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne pflichtversicherte Beiträge/-satz. </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechnePflichtversichert()
		{
			// The apprentice flag is checked before the employee flag, and anyone who is neither
			// is treated as self-employed.
			if (this.input.isIstAzubi())
			{
				this.berechneAzubi(this.kernparameter.getBeitragssatzRV());
			}
			else if (this.input.isIstArbeitnehmer())
			{
				this.berechneArbeitnehmer();
			}
			else
			{
				this.berechneSelbstaendigPflicht();
			}
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne selbstständiger Pflicht-versicherter Beitrag/-satz für die RV. </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneSelbstaendigPflicht()
		{
			// The regular contribution is the reference value times the full RV rate, all of it
			// borne by the member.
			decimal beitrag = MathUtilsJN.roundDefault(this.input.getBezugsgroesseAVRV() * this.kernparameter.getBeitragssatzRV());

			if (this.input.isIstRegelbeitrag())
			{
				this.output.setBeitragAN(beitrag);
				this.output.setBeitragAG(0);
				this.output.setBeitragGesamt(beitrag);

				this.output.setBeitragssatzAG(0);
				this.output.setBeitragssatzAN(this.kernparameter.getBeitragssatzRV());
			}
			else
			{
				// Wenn der Nutzer "gar nichts"/"weder reduziert noch regel" wählt, dann wird der reduzierte Beitrag genommen.
				this.berechneFreiwillig();
			}
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne frewillige Beiträge/-satz. </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneFreiwillig()
		{
			decimal beitrag;

			if (this.input.isIstBeitragsvorgabe())
			{
				// A given contribution is used as is, while the reported AN rate below is still
				// the full RV rate.
				beitrag = this.input.getBeitragVorgegeben();
			}
			else
			{
				// SVBrutto is clamped to the range from the minijob limit to the RV ceiling, and a
				// clamped base is also written as BruttoAN; with a limit of 500, SVBrutto 300 is
				// charged as 500.
				if (this.input.getSVBrutto() < this.kernparameter.getMinijobgrenze())
				{
					this.output.setBruttoAN(this.kernparameter.getMinijobgrenze());

					beitrag = MathUtilsJN.roundDefault(this.kernparameter.getMinijobgrenze() * this.kernparameter.getBeitragssatzRV());
				}
				else if (this.input.getSVBrutto() > this.input.getBBGGRV())
				{
					this.output.setBruttoAN(this.input.getBBGGRV());

					beitrag = MathUtilsJN.roundDefault(this.input.getBBGGRV() * this.kernparameter.getBeitragssatzRV());
				}
				else
				{
					beitrag = MathUtilsJN.roundDefault(this.input.getSVBrutto() * this.kernparameter.getBeitragssatzRV());
				}
			}

			this.output.setBeitragAN(beitrag);
			this.output.setBeitragAG(0);
			this.output.setBeitragGesamt(beitrag);
		
			this.output.setBeitragssatzAG(0);
			this.output.setBeitragssatzAN(this.kernparameter.getBeitragssatzRV());
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Berechne sozialversicherungspflichten Arbeitnehmer Beitrag/-satz nach Brutto. </summary>
		///-------------------------------------------------------------------------------------------------
		private void berechneArbeitnehmer()
		{
			// wenn minijob:
			if (this.input.getSVBrutto() <= this.kernparameter.getMinijobgrenze())
			{
				// In the minijob range the employer pays its flat minijob rate on SVBrutto, and
				// this amount is not rounded.
				this.output.setBeitragssatzAG(this.kernparameter.getBeitragssatzAGMinijobRV());

				decimal beitragAG = this.input.getSVBrutto() * this.kernparameter.getBeitragssatzAGMinijobRV();

				this.output.setBeitragAG(beitragAG);

				decimal beitragssatzAN;
				decimal beitragArbeitnehmerAufstockung;

				// Aufstockung mit minimum bemessungsgrundlage
				if (this.input.isIstAufstockung())
				{
					// Below the minimum base, the member pays the full-rate contribution on that
					// base less the AG share, and the rate is derived back from it. For example,
					// base 175, rate 0.186, AG rate 0.15 and SVBrutto 100 give 32.55 − 15 = 17.55
					// and a rate of 0.1755. SVBrutto is positive here because calculate handles
					// zero gross earlier.
					if (this.input.getSVBrutto() < this.kernparameter.getMBGMinijobRV())
					{
						decimal mbg = MathUtilsJN.round(this.kernparameter.getMBGMinijobRV() * this.kernparameter.getBeitragssatzRV(), 2);

						beitragArbeitnehmerAufstockung = mbg - beitragAG;

						beitragssatzAN = beitragArbeitnehmerAufstockung / this.input.getSVBrutto();
					}
					else
					{
						// At or above the minimum base, the member tops up the difference between
						// the full rate and the AG minijob rate.
						beitragssatzAN = this.kernparameter.getBeitragssatzRV() - this.kernparameter.getBeitragssatzAGMinijobRV();

						beitragArbeitnehmerAufstockung = MathUtilsJN.round(this.input.getSVBrutto() * beitragssatzAN, 2);
					}
				}
				else
				{
					// Without a top-up the member pays nothing, and only the AG share counts.
					beitragssatzAN = 0;
					beitragArbeitnehmerAufstockung = 0;
				}

				this.output.setBeitragssatzAN(beitragssatzAN);
				this.output.setBeitragAN(beitragArbeitnehmerAufstockung);
				this.output.setBeitragGesamt(beitragAG + beitragArbeitnehmerAufstockung);
			}
			else if (this.input.getSVBrutto() <= this.kernparameter.getMidijobgrenze())
			{

				// wenn Gleitzone:
				this.berechneGleitzone(this.kernparameter.getBeitragssatzRV());

			}
			else
			{
				// Default-Berechnung:
				this.berechneDefault(this.kernparameter.getBeitragssatzRV());
			}
		}

		///-------------------------------------------------------------------------------------------------
		/// <summary>	Validiere die Eingabe werte. </summary>
		///
		/// <exception cref="System.Exception">	Wird geworfen, wenn SVBrutto oder der vorgegebene Beitrag negativ ist. </exception>
		///
		/// <returns>	true, wenn die Eingabe gültig ist. </returns>
		///-------------------------------------------------------------------------------------------------
		private bool validateInput()
		{
			if (this.input.getSVBrutto() < 0)
			{
				throw new System.Exception("SVBrutto < 0");
			}

			if (this.input.getBeitragVorgegeben() < 0)
			{
				throw new System.Exception("BeitragVorgegeben < 0");
			}

			return true;
		}
	}
}
