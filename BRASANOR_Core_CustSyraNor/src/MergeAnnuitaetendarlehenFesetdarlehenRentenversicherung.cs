/*
 * Builds one row per year that combines the annuity loan's discounted net cost with the fixed
 * loan's discounted net cost and reduced expense. Every annuity year becomes a row first. Each
 * fixed-loan year is then matched to a row with the same year, or appended as a new row. Rows
 * therefore come in annuity order, followed by years that only the fixed loan has. A value missing
 * on one side stays at decimal's default of zero.
 */
using EvraRia.Collection;
using EvraRia.Collection.Interfaces;
using Tool_Core.BRASANOR.Calc.Types;
using Tool_Core.BRASANOR.Model.SzenarioDaten;

namespace BRASANOR_Core_CustSyraNor.Model.SzenarioDaten {
	public class MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung {
		public static IListJN<MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung> getList(IListJN<DarlehenJahr> lstAnnuitaet, IListJN<FestDarlehenUndVersicherungJahr> lstFestdarlehenRentenversicherung) {
			IListJN<MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung> lstResult = new ListJN<MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung>();
			foreach (DarlehenJahr darlehenJahr in lstAnnuitaet) {
				MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung merge = new MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung();
				merge.jahr = darlehenJahr.getJahr();
				merge.annuitaetNettoaufwandAbdiskontiertJahr = darlehenJahr.getNettoaufwandAbdiskontiertJahr();
				lstResult.add(merge);
			}
			
			foreach (FestDarlehenUndVersicherungJahr jahr in lstFestdarlehenRentenversicherung) {
				FestDarlehenUndVersicherungJahr fest = jahr;
				MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung tmp = null;
				// The scan has no break. If several rows share a year, the last match is the one
				// updated.
				foreach (MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung merge in lstResult) {
					if (fest.getJahr() == merge.getJahr()) {
						tmp = merge;
					}
				}

				// A row appended here can be found again by a later fixed-loan entry with the same
				// year.
				if (tmp == null) {
					MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung merge = new MergeAnnuitaetendarlehenFesetdarlehenRentenversicherung();
					merge.jahr = fest.getJahr();
					merge.festdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr = fest.getNettoaufwandAbdiskontiertJahr();
					merge.minderaufwandJahr = fest.getMinderaufwandJahr();
					lstResult.add(merge);
				}
				else {
					// A later entry for the same year overwrites these values rather than adding
					// to them.
					tmp.setFestdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr(fest.getNettoaufwandAbdiskontiertJahr());
					tmp.setMinderaufwandJahr(fest.getMinderaufwandJahr());
				}
			}
			return lstResult;
		}

		private int jahr;
		private decimal annuitaetNettoaufwandAbdiskontiertJahr;
		private decimal festdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr;
		private decimal minderaufwandJahr;

		public void setJahr(int value) {
			jahr = value;
		}

		public int getJahr() {
			return jahr;
		}

		public void setAnnuitaetNettoaufwandAbdiskontiertJahr(decimal value) {
			annuitaetNettoaufwandAbdiskontiertJahr = value;
		}

		public decimal getAnnuitaetNettoaufwandAbdiskontiertJahr() {
			return annuitaetNettoaufwandAbdiskontiertJahr;
		}

		public void setFestdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr(decimal value) {
			festdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr = value;
		}

		public decimal getFestdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr() {
			return festdarlehenRentenversicherungNettoaufwandAbdiskontiertJahr;
		}

		public void setMinderaufwandJahr(decimal value) {
			minderaufwandJahr = value;
		}

		public decimal getMinderaufwandJahr() {
			return minderaufwandJahr;
		}
	}
}
