/*
 * Declares one result record, IOutputDatenVorsorgeersparnis, with a setter and getter pair for
 * each value. It also declares a container, IOutputVorsorgeersparnis, that hands out three such
 * records. The container can return a record through its fixed getters or by a VIPA key, so
 * callers can pick a record either way.
 */
using Common_Base_Calc.Types.Enums;

namespace ZaldeNor.Vorsorgeersparnis.Output
{

	public interface IOutputDatenVorsorgeersparnis

    {

		void setSozialversicherungGesetzlicheAltersrente(decimal sozialversicherungGesetzlicheAltersrente);

		decimal getSozialversicherungGesetzlicheAltersrente();

		/// <summary>
		/// Figures come in _VorAltEinkG and _NachAltEinkG pairs, so each figure is held twice, once
		/// per variant, and the two values are set independently.
		/// </summary>
		void setSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG(decimal steuerpflichtigeGesetzlicheAltersrenteVorAltEinkG);

		decimal getSteuerpflichtigeGesetzlicheAltersrente_VorAltEinkG();

		void setSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG(decimal steuerpflichtigeGesetzlicheAltersrenteNachAltEinkG);

		decimal getSteuerpflichtigeGesetzlicheAltersrente_NachAltEinkG();

		void setSteuerBelastungGesetzlicheAltersrente_VorAltEinkG(decimal steuerBelastungGesetzlicheAltersrenteVorAltEinkG);

		decimal getSteuerBelastungGesetzlicheAltersrente_VorAltEinkG();

		void setSteuerBelastungGesetzlicheAltersrente_NachAltEinkG(decimal steuerBelastungGesetzlicheAltersrenteNachAltEinkG);

		decimal getSteuerBelastungGesetzlicheAltersrente_NachAltEinkG();

		void setNettorenteGesetzlicheAltersrente_VorAltEinkG(decimal nettorenteGesetzlicheAltersrenteVorAltEinkG);

		decimal getNettorenteGesetzlicheAltersrente_VorAltEinkG();

		void setNettorenteGesetzlicheAltersrente_NachAltEinkG(decimal nettorenteGesetzlicheAltersrenteNachAltEinkG);

		decimal getNettorenteGesetzlicheAltersrente_NachAltEinkG();

		void setGesetzlicheAltersrente(decimal gesetzlicheAltersrente1);

		decimal getGesetzlicheAltersrente();
	}

    public interface IOutputVorsorgeersparnis{
        IOutputDatenVorsorgeersparnis getOutputDatenVorsorgeersparnisVI();

        IOutputDatenVorsorgeersparnis getOutputDatenVorsorgeersparnisPA();

        IOutputDatenVorsorgeersparnis getOutputDatenVorsorgeersparnisGesamt();

        IOutputDatenVorsorgeersparnis getOutput(VIPA vipa);

    }
}
