/*
 * Lets the user edit the BU add-on options of a tariff object and writes changes straight back to
 * it. SetData stores the tariff, customer and ages, fills the choice lists and then calls fillGUI,
 * which selects each control from the tariff. Both raise the updating flag so that the
 * ValueChanged handlers do nothing while the code itself sets values. After that, most handlers
 * copy their control's value into the tariff at once, and OnClosing copies all of them again when
 * the form closes. The shown insurance age is recomputed by updateVersicherungsalter whenever the
 * occupation or end age changes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

using Common_Base_Calc.Types.Enums;
using Common_Base.Enums;

using Common_UI.ApplicationImplementation.Base;

using Common_Core;
using EvnoTo.Model.Basic;
using EvnoTo.BIO.Model.SzenarioDaten;
using Common_Core.Model.Basic;
using Common_Core.Model.Kundendaten;



using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Shared;

using EvraRia.Logging;
using EvraRia.Util;
using EvraRia.Collection;


using SyraNor.Quotes.QuariNia;
using SyraNor.Quotes.QuariNia.Benefits;
using SyraNor.Quotes.QuariNia.Contacts;
using SyraNor.Quotes.QuariNia.Enums;

namespace DrateMex.BAVGRCustom
{
    public partial class BUZusatzoptionenForm : UIDetailmasken
    {
        #region members
        /// <summary>
        /// Supplies the BU occupations for cbBeruf and looks up each occupation's Altersgrenze by
        /// its name key.
        /// </summary>
        private readonly OccupationList occupcationList = new OccupationList();

        /// <summary>
        /// While true, the control event handlers skip writing to the tariff, so filling controls
        /// from code does not echo back into the data.
        /// </summary>
        private bool updating = false;
        private TarifObjectVALBEREL tarifObjectValberel;
        // frame in anlage maximum age
        private int rentenbeginnAlter;
        /// <summary>
        /// Passed to kundeTmp.getPerson to pick the person whose smoker flag is read and written.
        /// </summary>
        private VIPA vipa;
        private Kunde kundeTmp;
        #endregion

        #region constructor
        public BUZusatzoptionenForm()
        {
            InitializeComponent();
        }
        #endregion

        /// <summary>
        /// Must run before the form is shown, because fillGUI and every handler dereference the
        /// tariff and customer stored here. The rt argument only decides whether "keine" is offered
        /// for the post-claim increase.
        /// </summary>
        public void SetData(TarifObjectVALBEREL tarifObjectValberel, bool isNewBU, int rentenbeginnAlter, VIPA vipa, Kunde k, Rententyp rt)
        {
            updating = true;
            kundeTmp = k;

            this.tarifObjectValberel = tarifObjectValberel;
            this.rentenbeginnAlter = rentenbeginnAlter;
            this.vipa = vipa;

            // hide beitragserfassung in offer manangement when bu is not selected and 
            // it is not new bu
            if (!tarifObjectValberel.getHatBU() && !isNewBU)
            {
                this.grpBeitragsErfassung.Visible = false;
                // Shrinks the form after hiding the premium group; ultraGroupBox2 is anchored to
                // the bottom, so it moves up with the form's lower edge.
                this.Height -= 180;
            }

            // binding
            foreach (KeyValuePairJN<Enum,string> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Contact_Enums.EducationLevels)))
            {
                bindingEducation.Add(item);
            }
            foreach (KeyValuePairJN<Enum, string> item in EnumTextPairProvider.getAvailableEnumsWithText(typeof(Contact_Enums.DeskworkAllocation)))
            {
                bindingDeskworkAllocation.Add(item);
            }

            decimal beitragsDynamik = tarifObjectValberel.getBeitragsDynamik();

            // Dynamik
            List<KeyValuePairJN<Enum, string>> dynList = new List<KeyValuePairJN<Enum, string>>();
            dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.None, "keine"));
            dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.ONE, "1 %"));
            // The increase list depends on the tariff's premium dynamic: 0.0175 gives keine, 1 %,
            // BBG; 0.05 gives keine, 1 %, 3 %, 5 %; 0 gives keine, 1 %, 3 %; 0.02 gives only
            // keine, 1 %.
            if (beitragsDynamik == 0.0175m)
                dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.BBG, "BBG"));

            if ((beitragsDynamik != 0.0175m && beitragsDynamik >= 0.03m) || beitragsDynamik == 0)
                dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.THREE, "3 %"));

            if (beitragsDynamik != 0.0175m && beitragsDynamik >= 0.05m)
                dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.FIVE, "5 %"));

            if (beitragsDynamik != 0.0175m && beitragsDynamik >= 0.07m)
                dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.SEVEN, "7 %"));

            if (beitragsDynamik != 0.0175m && beitragsDynamik >= 0.1m)
                dynList.Add(new KeyValuePairJN<Enum, string>(WOPIndexation.TEN, "10 %"));


            this.cbErhoehungLeistungsfall.DataSource = dynList;

            List<KeyValuePairJN<Enum, string>> preIndList = new List<KeyValuePairJN<Enum, string>>();
            preIndList.Add(new KeyValuePairJN<Enum, string>(PreClaimIndexation.None, "keine"));
            preIndList.Add(new KeyValuePairJN<Enum, string>(PreClaimIndexation.ONE, "1 %"));
            preIndList.Add(new KeyValuePairJN<Enum, string>(PreClaimIndexation.ONE_AND_A_HALF, "1,5 %"));
            preIndList.Add(new KeyValuePairJN<Enum, string>(PreClaimIndexation.TWO_AND_A_HALF, "2,5 %"));
            preIndList.Add(new KeyValuePairJN<Enum, string>(PreClaimIndexation.THREE_AND_A_HALF, "3,5 %"));
            preIndList.Add(new KeyValuePairJN<Enum, string>(PreClaimIndexation.FIVE, "5 %"));
            // The designer items are cleared so that only the list bound here is offered.
            cbErhVorLstg.Items.Clear();
            cbErhVorLstg.DataSource = preIndList;

            // Post Claim
            List<KeyValuePairJN<Enum, string>> postIndList = new List<KeyValuePairJN<Enum, string>>();
            // Only new BU types may choose no post-claim increase; the other types start the list
            // at 1 %.
            if (rt == Rententyp.NEWBU || rt == Rententyp.NEWBAVBU)
            {                
                postIndList.Add(new KeyValuePairJN<Enum, string>(PostClaimEscalation.None, "keine"));
            }
            postIndList.Add(new KeyValuePairJN<Enum, string>(PostClaimEscalation.One, "1 %"));
            postIndList.Add(new KeyValuePairJN<Enum, string>(PostClaimEscalation.Three, "3 %"));            

            cbErhNachLstg.Items.Clear();           
            cbErhNachLstg.DataSource = postIndList;

            this.cbBeruf.DataSource = occupcationList.getOccupationListBU();
            this.cbBeruf.DisplayMember = "Name";
            this.cbBeruf.ValueMember = "Name";
            // Selects the first occupation so that getVersicherungsalter has a key even when the
            // tariff holds none.
            this.cbBeruf.SelectedIndex = 0;

            this.cbEndalter.Items.Clear();
            // The end-age combo offers exactly one value, the pension start age.
            this.cbEndalter.Items.Add(this.rentenbeginnAlter);
            this.cbEndalter.SelectedIndex = 0;

            fillGUI();
        }

        #region methods
        /// <summary>
        /// Default cap of 67 for the insurance age, changed only through setEndalter.
        /// </summary>
        private int endalter = 67;

        /// <summary>
        /// Called by SetData and may be called again to reload the controls from the tariff. It
        /// ends by clearing updating, which also ends the guard that SetData raised.
        /// </summary>
        public void fillGUI()
        {
            updating = true;

            // The enum value is used directly as the list index, so DeferredPeriod's numbers must
            // match the designer order keine, 3, 6.
            this.cbKarenzzeit.SelectedIndex = (int)tarifObjectValberel.getDeferredPeriod();
            // Same index rule for the pre-claim list: index 2 is "1,5 %", so PreClaimIndexation's
            // numbers must follow preIndList's order.
            this.cbErhVorLstg.SelectedIndex = Convert.ToInt32(tarifObjectValberel.getPreClaimIndexation());

            foreach (Infragistics.Win.ValueListItem item in this.cbErhNachLstg.Items)
            {
                if ((PostClaimEscalation)item.DataValue == tarifObjectValberel.getPostClaimEscalation())
                {
                    this.cbErhNachLstg.SelectedItem = item;
                    break;
                }
            }
            // When the tariff's value is not in the list, for example None for a type whose list
            // starts at 1 %, the first entry is selected.
            if (this.cbErhNachLstg.SelectedIndex == -1)
                this.cbErhNachLstg.SelectedIndex = 0;

            foreach (Infragistics.Win.ValueListItem item in this.cbErhoehungLeistungsfall.Items)
            {
                if ((WOPIndexation)item.DataValue == tarifObjectValberel.getWOPIndexation())
                {
                    this.cbErhoehungLeistungsfall.SelectedItem = item;
                    break;
                }
            }
            // Falls back to "keine" when the tariff's value was filtered out of the
            // dynamic-dependent list.
            if (this.cbErhoehungLeistungsfall.SelectedIndex == -1)
                this.cbErhoehungLeistungsfall.SelectedIndex = 0;

            

            // update beruf from tarif            
            if (!StringUtilJN.isNullOrEmpty(tarifObjectValberel.getBerufKey()) &&
                this.occupcationList.isBerufsVorhandenBU(tarifObjectValberel.getBerufKey()))
            {
                // Set only for a non-empty key that exists in the BU list; otherwise the first
                // occupation chosen in SetData stays selected.
                this.cbBeruf.Value = tarifObjectValberel.getBerufKey();                
            }

            this.cbEducation.Value = tarifObjectValberel.getEducationLevel();
            this.cbDeskworkAllocation.Value = tarifObjectValberel.getDeskWorkAllocation();

            this.neRenteImLeistungsfall.Value = Convert.ToDecimal(tarifObjectValberel.getAmountBU());

            this.naVersicherungsdauer.Value = getVersicherungsalter();

            // The checkbox is labelled as non-smoker, so checked means the person is not a smoker.
            this.chkRaucher.Checked = !kundeTmp.getPerson(vipa).isRaucher();
            updating = false;
        }
        #endregion

        /// <summary>
        /// Besides the container, cbBeruf is disposed explicitly, but only when disposing and a
        /// container exists.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing
                &&
                (components != null)
                )
            {
                cbBeruf.Dispose();
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        
        /// <summary>
        /// Takes the smallest of endalter, the selected occupation's Altersgrenze and the pension
        /// start age. For example, 67, 65 and 63 give 63. It reads cbBeruf.Value, so an occupation
        /// must be selected.
        /// </summary>
        public int getVersicherungsalter()
        {
            string berufskey = this.cbBeruf.Value.ToString();
            return Math.Min(Math.Min(getEndalter(), occupcationList.getOccupationBU(berufskey).Altersgrenze), this.rentenbeginnAlter);
        }

        public void setEndalter(int value)
        {
            endalter = value;
        }

        public int getEndalter()
        {
            return endalter;
        }

        
        
        /// <summary>
        /// Setting DialogResult closes the modal form, which runs OnClosing.
        /// </summary>
        private void btnOk_Click(object sender, EventArgs e)
        {

            this.DialogResult = DialogResult.OK;

        }

        /// <summary>
        /// Writes every control's value into the tariff again, whichever way the form is closed.
        /// </summary>
        protected override void OnClosing(System.ComponentModel.CancelEventArgs e)
        {
            if (this.cbBeruf.Value == null)
            {
                tarifObjectValberel.setBerufKey("");
            }
            else
            {
                tarifObjectValberel.setBerufKey(this.cbBeruf.Value.ToString());                
            }

            updateVersicherungsalter();

            tarifObjectValberel.setEducationLevel((Contact_Enums.EducationLevels)this.cbEducation.Value);
            tarifObjectValberel.setDeskWorkAllocation((Contact_Enums.DeskworkAllocation)this.cbDeskworkAllocation.Value);
            tarifObjectValberel.setDeferredPeriod((SyraNor.Quotes.QuariNia.Enums.DeferredPeriod)this.cbKarenzzeit.SelectedIndex);
            tarifObjectValberel.setPostClaimEscalation((PostClaimEscalation)this.cbErhNachLstg.SelectedItem.DataValue);
            tarifObjectValberel.setPreClaimIndexation((PreClaimIndexation)this.cbErhVorLstg.SelectedIndex);
            tarifObjectValberel.setWOPIndexation((WOPIndexation)this.cbErhoehungLeistungsfall.SelectedItem.DataValue);
            double amountBU = (double)this.neRenteImLeistungsfall.Value;
            // The monthly pension has a floor of 100: an entry of 80 is stored as 100 and shown as
            // 100.
            if (amountBU < 100)
            {
                amountBU = 100;
                this.neRenteImLeistungsfall.Value = 100;
            }
            tarifObjectValberel.setAmountBU(amountBU);

            base.OnClosing(e);
        }
        
        public bool isFormBUValid()
        {
            return true;
        }
        #region controlEvents
        /// <summary>
        /// A cleared occupation is stored as an empty key; after every change the insurance age is
        /// recomputed.
        /// </summary>
        private void cbBeruf_ValueChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                if (this.cbBeruf.Value == null)
                {
                    tarifObjectValberel.setBerufKey("");
                }
                else
                {
                    tarifObjectValberel.setBerufKey(this.cbBeruf.Value.ToString());
                }
                updateVersicherungsalter();
            }
        }

        #endregion

        private void cbEducation_ValueChanged(object sender, EventArgs e)
        {
            if (!updating && (this.cbEducation.Value != null))
            {
                tarifObjectValberel.setEducationLevel((Contact_Enums.EducationLevels)this.cbEducation.Value);
            }
        }

        private void cbDeskworkAllocation_ValueChanged(object sender, EventArgs e)
        {
            if (!updating && (this.cbDeskworkAllocation.Value != null))
            {
                tarifObjectValberel.setDeskWorkAllocation((Contact_Enums.DeskworkAllocation)this.cbDeskworkAllocation.Value);
            }
        }

        /// <summary>
        /// The combo's value is not read here; a change only triggers the recompute.
        /// </summary>
        private void cbEndalter_ValueChanged(object sender, EventArgs e)
        {
            if (updating)
                return;

            updateVersicherungsalter();

        }

        /// <summary>
        /// Shows the capped age and also stores it in the tariff as the maximum retirement age.
        /// </summary>
        private void updateVersicherungsalter()
        {
            int versicherungsalter = getVersicherungsalter();
            this.naVersicherungsdauer.Value = versicherungsalter;
            tarifObjectValberel.setMaxRetirenmentAge(versicherungsalter);
        }

        private void cbKarenzzeit_ValueChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                // The selected index is cast to the enum, using the same order rule as in fillGUI.
                tarifObjectValberel.setDeferredPeriod((SyraNor.Quotes.QuariNia.Enums.DeferredPeriod)this.cbKarenzzeit.SelectedIndex);
            }
        }

        private void cbErhVorLstg_ValueChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                // Also uses the index as the enum value; the combo is disabled in the designer, so
                // it normally changes only from code.
                tarifObjectValberel.setPreClaimIndexation((PreClaimIndexation)this.cbErhVorLstg.SelectedIndex);
            }
        }

        private void cbErhNachLstg_ValueChanged(object sender, EventArgs e)
        {
            if (!updating && this.cbErhNachLstg.SelectedItem != null)
            {
                tarifObjectValberel.setPostClaimEscalation((PostClaimEscalation)this.cbErhNachLstg.SelectedItem.DataValue);

            }
        }

        private void cbErhoehungLeistungsfall_ValueChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                tarifObjectValberel.setWOPIndexation((WOPIndexation)this.cbErhoehungLeistungsfall.SelectedItem.DataValue);
            }
        }

        /// <summary>
        /// Applies the same floor of 100 as OnClosing. If assigning 100 raises ValueChanged again,
        /// that second pass sees 100 and does not clamp.
        /// </summary>
        private void neRenteImLeistungsfall_ValueChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                double amountBU = (double)this.neRenteImLeistungsfall.Value;
                if (amountBU < 100)
                {
                    amountBU = 100;
                    this.neRenteImLeistungsfall.Value = 100;
                }
                tarifObjectValberel.setAmountBU(amountBU);
            }
        }

        /// <summary>
        /// Stores the inverted checkbox as the smoker flag, both in the tariff and on the
        /// customer's person.
        /// </summary>
        private void chkRaucher_CheckedChanged(object sender, EventArgs e)
        {
            if (!updating)
            {
                tarifObjectValberel.setIsSmoker(!chkRaucher.Checked);
                kundeTmp.getPerson(vipa).setRaucher(!chkRaucher.Checked);
            }
        }
    }
}
