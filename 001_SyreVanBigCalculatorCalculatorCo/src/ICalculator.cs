using System;
using System.Globalization;

namespace SyreVan.BigCalculator.CalculatorCore
{
    /// <summary>
    /// None means no operator has been stored or is pending; Operation rejects it as input.
    /// </summary>
    public enum CalculatorOperations
    {
        Add,
        Subtract,
        Divide,
        Multiply,
        None
    }
    /// <summary>
    /// Interface to allow client deal with a calculator by abstracting the setter and getter and return events.
    /// </summary>
    public interface ICalculator
    {
        // Maximum number of numbers to dsiplay. If there are more than this number of numbers, 
        //   the calculator goes into error mode.
        // The design of this is so that the client does not have to know about or maintain the
        //   logic about display length.
        int DisplayLength { get; }

        // Provide a way for setting internationalised calculator
        NumberFormatInfo NumberFormatInfo { get; set; }

        // This is the main number setter-getter for the calculator
        string Display { get; }

        // This event is fired when the display changes
        event EventHandler DisplayChanged;

        // This flag indicates that the display has entered an error state
        // The display will be able to render this message
        bool IsError { get; }

        // These two properties show the first operand and the most recent operator.
        string StoredOperandA { get; }

        /// <summary>
        /// Holds the most recent operator even after equals, and shows None once the calculator has
        /// been cleared.
        /// </summary>
        CalculatorOperations StoredOperator { get; }

        // Shows the second operand (if it exists)
        string StoredOperandB { get; }

        /// <summary>
        /// Raised whenever a stored operand or the stored operator changes, so the sum line shown
        /// above the display can be redrawn.
        /// </summary>
        event EventHandler StoredSumChanged;

        // Push digit with exception behaviour:
        //   Clients should catch ArgumentOutOfRangeException for non-digit
        void Digit(int digit);

        // Push decimal
        void Decimal();

        // Push operation with exception behaviour:
        //   Clients should catch ArgumentOutOfRangeException for undefined operations
        void Operation(CalculatorOperations operation);

        // Assert equals
        void Equals();

        // Reset the calculator
        void Clear();

        // Remove last digit
        void Backspace();
    }
}
