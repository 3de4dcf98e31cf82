using System;
using System.Linq;

namespace SyreVan.BigCalculator.CalculatorCore.States
{
    /// <summary>
    /// States enum contains values for all defined states of the calculator
    /// Each value represents a single state of the calculator
    /// AccumulationState - the user is inputting numbers to a valid calculator value
    /// DecimalState - the user is building a decimal value
    /// ErrorState - the calculator is frozen in an error state
    /// AnswerState - the user has input a value waiting for an operator to promote it to operand
    /// </summary>
    internal enum CalculatorStates
    {
        AccumulationState,
        DecimalState,
        ErrorState,
        AnswerState
    }


    /// <summary>
    /// Implementation of the calculator state machine by the Design Pattern "State"
    /// </summary>
    internal class CalculatorState
    {
        /// <summary>
        /// Base state. It also acts as AccumulationState, where digits are added to the number
        /// being typed.
        /// </summary>
        internal CalculatorState(CalculatorCore calculator)
        {
            if (calculator == null)
            {
                throw new ArgumentNullException();
            }
            _calculator = calculator;
        }

        internal void Digit(int digit)
        {
            if (digit < 0 || digit > 9)
            {
                throw new ArgumentOutOfRangeException();
            }
            OnDigit(digit);
        }

        protected virtual void OnDigit(int digit)
        {
            // Only digit characters count toward the limit, so separators don't use up any of the
            // eight places.
            if (!this.IsDisplayMaxLength)
            {
                this.Calculator.Display += digit.ToString();
            }
        }

        internal void Operation(CalculatorOperations operation)
        {
            if (operation == CalculatorOperations.None)
            {
                throw new ArgumentOutOfRangeException();
            }
            OnOperation(operation);
        }

        protected virtual void OnOperation(CalculatorOperations operation)
        {
            // Chained operations such as 2 + 3 × work out the pending sum first, and its result
            // becomes operand A.
            if (Calculator.PendingOperator != CalculatorOperations.None)
            {
                OnEquals();
            }

            // Only proceed if the calc isn't in error state
            if (!Calculator.IsError)
            {
                // The display value at this point is either the newly typed number or the result
                // computed just above.
                Calculator.StoredOperandAValue = _calculator.DisplayValue;
                Calculator.StoredOperator = operation;
                Calculator.StoredOperandBValue = double.NaN;
                Calculator.Display = "0";
                Calculator.PendingOperator = operation;
                Calculator.SetState(CalculatorStates.AnswerState);
            }
        }

        internal void Equals()
        {
            OnEquals();
        }

        /// <summary>
        /// If there is no pending operator, the displayed value is the result as it stands.
        /// </summary>
        protected virtual void OnEquals()
        {
            var operandA = Calculator.StoredOperandAValue;
            var operandB = Calculator.DisplayValue;
            double result = 0;

            switch (Calculator.PendingOperator)
            {
                    // Currently should never get here, but there in case of future programming error.
                case CalculatorOperations.None:
                    result = operandB;
                    break;
                case CalculatorOperations.Add:
                    result = operandA + operandB;
                    break;
                case CalculatorOperations.Subtract:
                    result = operandA - operandB;
                    break;
                case CalculatorOperations.Multiply:
                    result = operandA * operandB;
                    break;
                case CalculatorOperations.Divide:
                    result = operandA / operandB;
                    break;
                default:
                    throw new InvalidOperationException();
            }

            // Catch infinity and NaN cases...
            if (double.IsInfinity(result) || double.IsNaN(result))
            {
                // Put calculator in error state.
                Calculator.SetState(CalculatorStates.ErrorState);
                Calculator.IsError = true;
                return;
            }

            // Detect the case where the result automatically fails
            // Values < 1 can be tested with leading 0.XXXXX: however, if there is a leading 
            // value, we can stop... testing is not effectively greedy.
            var valueLength = Math.Floor(result).ToString().Length;
            var displayLength = Calculator.DisplayLength;

            if (valueLength > displayLength)
            {
                Calculator.SetState(CalculatorStates.ErrorState);
                Calculator.IsError = true;
                return;
            }
            // The Equals operator resets the memory cells...
            Calculator.StoredOperandAValue = operandA;
            Calculator.StoredOperator = Calculator.PendingOperator;
            Calculator.StoredOperandBValue = operandB;
            Calculator.PendingOperator = CalculatorOperations.None;
            Calculator.DisplayValue = result;
            Calculator.SetState(CalculatorStates.AnswerState);
        }

        internal void Decimal()
        {
            OnDecimal();
        }

        protected virtual void OnDecimal()
        {
            // The check uses the separator string from the culture, so separators with more than
            // one character also work.
            if (Calculator.Display.Contains(Calculator.NumberFormatInfo.NumberDecimalSeparator))
            {
                // can't have more than one decimal separator
                return;
            }
            Calculator.Display += Calculator.NumberFormatInfo.NumberDecimalSeparator;
            Calculator.SetState(CalculatorStates.DecimalState);
        }

        public void Clear()
        {
            OnClear();
        }

        protected virtual void OnClear()
        {
            // Clear is the only handler the error state does not override, so it is the only way
            // out of the error state.
            _calculator.StoredOperandAValue = double.NaN;
            _calculator.StoredOperator = CalculatorOperations.None;
            _calculator.StoredOperandBValue = double.NaN;
            _calculator.PendingOperator = CalculatorOperations.None;
            _calculator.Display = "0";
            _calculator.IsError = false;
            _calculator.SetState(CalculatorStates.AnswerState);
        }

        public void Backspace()
        {
            OnBackspace();
        }

        protected virtual void OnBackspace()
        {
            // It's assumed the caller won't backspace while a zero is in the display...
            string display = Calculator.Display.Substring(0, Calculator.Display.Length - 1);
            if (display.Length == 0)
            {
                display = "0";
                _calculator.SetState(CalculatorStates.AnswerState);
            }
            if (display.EndsWith(_calculator.NumberFormatInfo.NumberDecimalSeparator))
            {
                _calculator.SetState(CalculatorStates.DecimalState);
            }
            Calculator.Display = display;
        }

        protected CalculatorCore Calculator
        {
            get { return _calculator;}
        }

        /// <summary>
        /// Throws while in error, because Display then returns an empty string and the count would
        /// be meaningless.
        /// </summary>
        protected bool IsDisplayMaxLength
        {
            get
            {
                if (_calculator.IsError)
                {
                    throw new InvalidOperationException();
                }

                var displayLength = _calculator.Display.ToCharArray().Where(c => Char.IsDigit(c)).Count();
                return displayLength >= _calculator.DisplayLength;
            }
        }

        protected bool IsDecimal
        {
            get
            {
                if (_calculator.IsError)
                {
                    throw new InvalidOperationException();
                }

                return _calculator.Display.Contains(_calculator.NumberFormatInfo.NumberDecimalSeparator);
            }
        }


        private CalculatorCore _calculator;
    }

    /// <summary>
    /// Every key except Clear is ignored, so the error stays until the user clears it.
    /// </summary>
    internal class ErrorState : CalculatorState
    {
        internal ErrorState(CalculatorCore calculator)
            : base(calculator)
        {
        }

        protected override void OnDigit(int digit)
        {
        }

        protected override void OnOperation(CalculatorOperations operation)
        {
        }

        protected override void OnEquals()
        {
        }

        protected override void OnDecimal()
        {
        }

        protected override void OnBackspace()
        {
        }
    }

    /// <summary>
    /// The display ends with the decimal separator. The first digit after it returns to
    /// accumulation, and backspace removes the whole separator at once.
    /// </summary>
    internal class DecimalState : CalculatorState
    {
        internal DecimalState(CalculatorCore calculator) : base(calculator)
        {
        }

        protected override void OnDigit(int digit)
        {
            if (!IsDisplayMaxLength)
            {
                Calculator.Display += digit.ToString();
                Calculator.SetState(CalculatorStates.AccumulationState);
            }
        }

        protected override void OnDecimal()
        {
        }

        protected override void OnBackspace()
        {
            Calculator.Display = Calculator.Display.Substring(0, Calculator.Display.Length - Calculator.NumberFormatInfo.NumberDecimalSeparator.Length);
            Calculator.SetState(CalculatorStates.AccumulationState);
        }
    }

    internal class AnswerState : CalculatorState
    {
        internal AnswerState(CalculatorCore calculator) : base(calculator){}

        /// <summary>
        /// If an operator is pressed straight after another operator, it only replaces the pending
        /// one and performs no calculation.
        /// </summary>
        protected override void OnOperation(CalculatorOperations operation)
        {
            // The user can press any number of '=' then an operator, without entering any numbers:
            // correct behaviour in this case is to change the operator.
            bool zeroEntered = Calculator.ZeroEntered;
            Calculator.ZeroEntered = false;
            if (Calculator.PendingOperator != CalculatorOperations.None && !zeroEntered)
            {
                Calculator.PendingOperator = operation;
                Calculator.StoredOperator = operation;
            }
            else
            {
                base.OnOperation(operation);
            }
        }
        protected override void OnDigit(int digit)
        {
            // A new number starts here. If no operator is pending, the old sum has finished, so
            // the sum line is cleared as well.
            Calculator.Display = digit.ToString();
            Calculator.ZeroEntered = digit == 0;
            if (Calculator.PendingOperator == CalculatorOperations.None)
            {
                Calculator.StoredOperandAValue = double.NaN;
                Calculator.StoredOperandBValue = double.NaN;
                Calculator.StoredOperator = CalculatorOperations.None;
            }
            // A zero keeps the answer state, so further zeros replace the display instead of
            // adding leading zeros.
            if (digit != 0)
            {
                // See design document: Zeroes arriving in answer state should be discarded.
                Calculator.SetState(CalculatorStates.AccumulationState);
            }
        }

        protected override void OnDecimal()
        {
            // A decimal typed first starts the number as "0" followed by the separator.
            Calculator.Display = "0" + Calculator.NumberFormatInfo.NumberDecimalSeparator;
            Calculator.ZeroEntered = false;
            if (Calculator.PendingOperator == CalculatorOperations.None)
            {
                Calculator.StoredOperandAValue = double.NaN;
                Calculator.StoredOperandBValue = double.NaN;
                Calculator.StoredOperator = CalculatorOperations.None;
            }
            Calculator.SetState(CalculatorStates.DecimalState);
        }

        protected override void OnEquals()
        {
            // This allows processing multiple equals-pressed, including from no input 
            Calculator.ZeroEntered = false;
            if (Calculator.PendingOperator != CalculatorOperations.None)
            {
                base.OnEquals();
            }
        }

        protected override void OnBackspace()
        {
            // Backspace does nothing in answer state
        }
    }
}
