/*
 * Chooses the year-specific tax calculation from the input's year and forwards both output
 * requests to it.
 */
using ZaldeNor.Steuer.Input;
using ZaldeNor.Steuer.Output;

namespace Common_Core.Model.Adapter.Steuer
{
    public class SteuerService
    {
        private readonly ISteuerService service;

        /// <summary>
        /// Years up to 2014 use the 2014 implementation, each year from 2015 to 2020 has its own,
        /// and every later year uses the 2021 implementation. For example, 2010 maps to 2014 and
        /// 2025 to 2021. The choice is made once, here.
        /// </summary>
        public SteuerService(IInputSteuer input)
        {
            if (input.getJahr() <= 2014)
            {
                service = new SteuerService2014(input);
            }
            else if (input.getJahr() <= 2015)
            {
                service = new SteuerService2015(input);
            }
            else if (input.getJahr() <= 2016)
            {
                service = new SteuerService2016(input);
            }
            else if (input.getJahr() <= 2017)
            {
                service = new SteuerService2017(input);
            }
            else if (input.getJahr() <= 2018)
            {
                service = new SteuerService2018(input);
            }
            else if (input.getJahr() <= 2019)
            {
                service = new SteuerService2019(input);
            }
            else if (input.getJahr() <= 2020)
            {
                service = new SteuerService2020(input);
            }
            else
            {
                service = new SteuerService2021(input);
            }
        }

        /// <summary>
        /// Both getters pass straight through to the implementation chosen in the constructor.
        /// </summary>
        public IOutputSteuer getOutput()
        {
            return service.getOutput();
        }

        public IOutputAbgeltungSteuer getOutputAbgeltungSteuer()
        {
            return service.getOutputAbgeltungSteuer();
        }
    }
}
