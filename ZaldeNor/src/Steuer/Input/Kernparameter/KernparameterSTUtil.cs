/*
 * Picks the parameter set for a year and grows its Grundfreibetrag by compound inflation over the
 * years between that set's basis year and the requested year, rounding up.
 */
using System;

namespace ZaldeNor.Steuer.Input.Kernparameter
{
    public class KernparameterSTUtil
    {
        private readonly int steigerungsFaktor;
        private readonly IKernparameterST kernparameter;

        public KernparameterSTUtil(int jahr1)
        {
            int jahr = jahr1;
            this.kernparameter = KernparameterST.getKernparameter(jahr);
            this.steigerungsFaktor = (jahr - kernparameter.getBasisJahr());
        }

        public IKernparameterST getKernparameter()
        {
            return kernparameter;
        }

        /// <summary>
        /// If the 2021 set is returned and jahr is 2023 with inflation 0.02: 1.02² = 1.0404, 9408 ×
        /// 1.0404 = 9788.0832, ceiling 9789; a jahr before the basis year makes the exponent
        /// negative and lowers the amount.
        /// </summary>
        public decimal getGrundfreibetrag(double inflation)
        {
            decimal inflationSF = (decimal)Math.Pow(1 + inflation, steigerungsFaktor);
            return Math.Ceiling(kernparameter.getGrundfreibetrag() * inflationSF);
        }
    }
}
