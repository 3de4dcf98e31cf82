/*
 * Gives clients a new calculator behind the ICalculator interface.
 */
namespace SyreVan.BigCalculator.CalculatorCore
{
    public static class CalculatorFactory
    {
        public static ICalculator GetCalculator()
        {
            return new CalculatorCore();
        }
    }
}
