/*
 * Holds the calculator's display text, its numeric value and the stored sum, and hands each key
 * press to the current state object, which edits these members and calls SetState to switch to
 * another state. Four state objects are built once, keyed by CalculatorStates, and the calculator
 * starts in AnswerState. The Display and DisplayValue setters keep text and number in step and
 * raise DisplayChanged. Setting the stored operands raises StoredSumChanged on every write, and
 * setting StoredOperator raises it only on a change, while PendingOperator raises no event.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using SyreVan.BigCalculator.CalculatorCore.States;

namespace SyreVan.BigCalculator.CalculatorCore
{
    internal class CalculatorCore : ICalculator
    {
        /// <summary>
        /// The state object that every key-press method below forwards to; it is replaced only
        /// through SetState.
        /// </summary>
        private CalculatorState _state;
        private Dictionary<CalculatorStates, CalculatorState> _storedStates;

        public CalculatorCore()
        {
            InitialiseStates();
        }

        private void InitialiseStates()
        {
            _storedStates = new Dictionary<CalculatorStates, CalculatorState>();
            // Accumulation uses the base CalculatorState directly, so its behaviour is the default
            // behaviour that the other states override.
            _storedStates.Add(CalculatorStates.AccumulationState, new CalculatorState(this));
            _storedStates.Add(CalculatorStates.DecimalState, new DecimalState(this));
            _storedStates.Add(CalculatorStates.ErrorState, new ErrorState(this));
            _storedStates.Add(CalculatorStates.AnswerState, new AnswerState(this));

            // See design document: should be in answer state...
            _state = _storedStates[CalculatorStates.AnswerState];
        }

        /// <summary>
        /// Throws for a value with no stored state object, and traces only when the state really
        /// changes, so a repeated switch to the same state stays silent.
        /// </summary>
        internal void SetState(CalculatorStates value)
        {
            if (!_storedStates.ContainsKey(value))
            {
                throw new ArgumentOutOfRangeException();
            }
            var newState = _storedStates[value];
            if (_state != newState)
            {
                _state = newState;
                Trace.TraceInformation("Changed state to: " + Enum.GetName(typeof(CalculatorStates), value));
            }
        }

        /// <summary>
        /// With DisplayLength 8 this formats as "G8", which keeps at most eight significant digits,
        /// so 1/3 shows as 0.33333333.
        /// </summary>
        private string FormatNumberForDisplay(double value)
        {
            var stringformat = "G" + DisplayLength.ToString(); // GeneralString
            return string.Format(NumberFormatInfo, "{0:" + stringformat + "}", value);
        }

        internal double DisplayValue
        {
            get { return _displayValue; }
            // The number goes through Display, which parses the formatted text back into
            // _displayValue, so the stored value becomes the rounded one: 1/3 is kept as
            // 0.33333333.
            set
            {
                _displayValue = value;
                Display = FormatNumberForDisplay(_displayValue);
            }
        }
        private double _displayValue;

        public string Display
        {
            get
            {
                // A note on use of string.Empty:
                // The UI displays placeholder text. 
                // However, in unit tests, these are not received for some reason - 
                // they would have to reference the get methods... which is ugly,
                // and defeats the object of abstraction, so... this is the workararound
                if (IsError)
                {
                    // Only the returned text is hidden; _display keeps its last value, and Clear
                    // writes "0" back.
                    return string.Empty;
                }
                return _display;
            }
            set
            {
                _display = value;
                // The text is kept exactly as typed, so "1.50" stays on screen while the value is
                // 1.5. The parse uses the same NumberFormatInfo whose decimal separator the states
                // append.
                _displayValue = double.Parse(value, NumberFormatInfo);
                // Raised after both fields are updated, so handlers see matching text and value.
                OnDisplayChanged();
            }
        }
        public event EventHandler DisplayChanged;
        private void OnDisplayChanged()
        {
            EventHandler handler = DisplayChanged;
            if (handler != null)
            {
                handler(this, EventArgs.Empty);
            }
        }
        private string _display = "0";

        public bool IsError
        {
            get { return _isError; }
            set
            {
                // The event fires only on a real change, because the Display getter's result
                // depends on this flag.
                if (_isError != value)
                {
                    _isError = value;
                    OnDisplayChanged();
                }
            }
        }

        private bool _isError;

        /// <summary>
        /// NaN means there is no operand; StoredOperandA then returns an empty string.
        /// </summary>
        internal double StoredOperandAValue
        {
            get { return _operandA; }
            set
            {
                _operandA = value;
                // Raised on every write, even when the value is unchanged.
                OnStoredSumChanged();
            }
        }
        public string StoredOperandA
        {
            get
            {
                if (double.IsNaN(_operandA))
                {
                    return string.Empty;
                }

                // Same "G" plus DisplayLength format as the main display.
                var stringformat = "G" + DisplayLength.ToString(); // GeneralString
                return string.Format(NumberFormatInfo, "{0:" + stringformat + "}", _operandA);
            }
        }
        private double _operandA = double.NaN;

        public CalculatorOperations StoredOperator
        {
            get { return _storedOperator; }
            internal set
            {
                if (_storedOperator != value)
                {
                    _storedOperator = value;
                    OnStoredSumChanged();
                }
            }
        }
        private CalculatorOperations _storedOperator = CalculatorOperations.None;

        internal double StoredOperandBValue
        {
            get { return _operandB; }
            set
            {
                _operandB = value;
                OnStoredSumChanged();
            }
        }

        public string StoredOperandB
        {
            get
            {
                if (double.IsNaN(_operandB))
                {
                    return string.Empty;
                }

                var stringformat = "G" + DisplayLength.ToString(); // GeneralString
                return string.Format(NumberFormatInfo, "{0:" + stringformat + "}", _operandB);
            }
        }


        private double _operandB = double.NaN;

        /// <summary>
        /// The operator still waiting for its second operand. OnEquals sets it back to None once
        /// the sum is worked out, while StoredOperator keeps the operator for the stored-sum view.
        /// </summary>
        public CalculatorOperations PendingOperator
        {
            get { return _pendingOperator; }
            internal set
            {
                if (_pendingOperator != value)
                {
                    _pendingOperator = value;
                }
            }
        }
        private CalculatorOperations _pendingOperator = CalculatorOperations.None;

        /// <summary>
        /// Set when a zero is typed in answer state, so an operator pressed next works out the
        /// pending sum with it instead of replacing the pending operator.
        /// </summary>
        internal bool ZeroEntered { get; set; }

        public event EventHandler StoredSumChanged;
        private void OnStoredSumChanged()
        {
            EventHandler handler = StoredSumChanged;
            if (handler != null)
            {
                handler(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// Serves both as the digit limit the states check before appending and as the "G"
        /// precision for formatting.
        /// </summary>
        public int DisplayLength
        {
            get
            {
                // See design specification for design choice
                return 8; 
            }
        }


        // This interface element is in the class because NumberFormatInfo can be overridden during unit tests
        public NumberFormatInfo NumberFormatInfo
        {
            get
            {
                // Reads the current culture's format only once; later culture changes are not
                // picked up unless a value is set, and setting null brings the current culture
                // back on the next read.
                if (_numberFormatInfo == null)
                {
                    _numberFormatInfo = CultureInfo.CurrentCulture.NumberFormat;
                }
                return _numberFormatInfo;
            }
            set
            {
                _numberFormatInfo = value;
            }
        }
        private NumberFormatInfo _numberFormatInfo;

        public void Digit(int digit)
        {
            Trace.TraceInformation("Digit pressed: " + digit.ToString() + ".");
            if (digit < 0 || digit > 9)
            {
                throw new ArgumentOutOfRangeException();
            }
            // The current state decides whether the digit is appended, replaces the display or is
            // ignored.
            _state.Digit(digit);
        }

        public void Decimal()
        {
            Trace.TraceInformation("Decimal pressed.");
            _state.Decimal();
        }

        public void Operation(CalculatorOperations operation)
        {
            // Enum.IsDefined rejects values outside the enum. None passes this check, and
            // CalculatorState.Operation then rejects it.
            if (!Enum.IsDefined(typeof(CalculatorOperations), operation))
            {
                throw new ArgumentOutOfRangeException();
            }
            Trace.TraceInformation("Operation pressed:" + Enum.GetName(typeof(CalculatorOperations), operation) + ".");
            _state.Operation(operation);
        }

        public void Equals()
        {
            Trace.TraceInformation("Equals pressed.");
            _state.Equals();
        }

        /// <summary>
        /// ErrorState overrides every handler except OnClear, so Clear is the only key that leaves
        /// the error state.
        /// </summary>
        public void Clear()
        {
            Trace.TraceInformation("Clear pressed.");
            _state.Clear();
        }

        public void Backspace()
        {
            Trace.TraceInformation("Backspace pressed.");
            _state.Backspace();
        }
    }
}
