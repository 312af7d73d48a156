namespace Tool_Core.UKR.Model.Adapter.RenditeVergleich {
    /// <summary>
    /// The pre-tax yield, the reduction by tax and the after-tax yield; the after-tax value is the
    /// pre-tax value minus the reduction.
    /// </summary>
    public interface IOutputRenditeVergleich {

        /**
         * Sets the RenditeVorSteuer
         * @param value
         */
        void setRenditeVorSteuer(decimal value);

        /**
         * Gets the RenditeVorSteuer
         * @return RenditeVorSteuer
         */
        decimal getRenditeVorSteuer();

        /**
         * Sets the RenditeMinderungSteuer
         * @param value
         */
        void setRenditeMinderungSteuer(decimal value);

        /**
         * Gets the RenditeMinderungSteuer
         * @return RenditeMinderungSteuer
         */
        decimal getRenditeMinderungSteuer();

        /**
         * Sets the RenditeNachSteuer
         * @param value
         */
        void setRenditeNachSteuer(decimal value);

        /**
         * Gets the RenditeNachSteuer
         * @return RenditeNachSteuer
         */
        decimal getRenditeNachSteuer();
    }
}
