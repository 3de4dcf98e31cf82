/*
 * Runs each test on its own calculator: a test presses a string of keys and then checks Display,
 * IsError, the sum line or how often the change events fired. The constructor sets the invariant
 * number format before any key is pressed, so expected numbers use "." unless a test sets another
 * format.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using SyreVan.BigCalculator.CalculatorCore;
using Xunit;

public class CalculatorTests
{
    /// <summary>
    /// xUnit creates a new instance of the class for each test, so no state carries over between
    /// tests.
    /// </summary>
    private readonly ICalculator _calculator = CalculatorFactory.GetCalculator();

    public CalculatorTests()
    {
        // Fixes the separator to "." whatever the machine's culture, so the expected strings hold
        // everywhere.
        _calculator.NumberFormatInfo = CultureInfo.InvariantCulture.NumberFormat;
    }

    // Presses the keys of the text as the example program does.
    private void Press(string keys)
    {
        foreach (var key in keys)
        {
            switch (key)
            {
                case '.': _calculator.Decimal(); break;
                case '+': _calculator.Operation(CalculatorOperations.Add); break;
                case '-': _calculator.Operation(CalculatorOperations.Subtract); break;
                case '*': _calculator.Operation(CalculatorOperations.Multiply); break;
                case '/': _calculator.Operation(CalculatorOperations.Divide); break;
                case '=': _calculator.Equals(); break;
                case 'C': _calculator.Clear(); break;
                case 'B': _calculator.Backspace(); break;
                // Every other character goes to Digit as its offset from '0'. A character that is
                // not a digit gives a value outside 0 to 9, such as 'x' giving 72, and Digit
                // throws for that.
                default: _calculator.Digit(key - '0'); break;
            }
        }
    }

    private string SumLine()
    {
        // Joins operand A, operator and operand B with single spaces. After Clear both operands
        // are empty and the operator is None, which reads " None ".
        return _calculator.StoredOperandA + " " + _calculator.StoredOperator + " " + _calculator.StoredOperandB;
    }

    [Fact]
    public void Digits_and_one_decimal_separator_make_the_number()
    {
        var changes = 0;
        _calculator.DisplayChanged += (sender, e) => changes++;
        Press("12..5");
        Assert.Equal("12.5", _calculator.Display);
        // Five keys give only four changes because the second '.' is ignored and does not raise
        // DisplayChanged.
        Assert.Equal(4, changes);
    }

    [Fact]
    public void Digits_past_eight_are_ignored_and_the_separator_does_not_count()
    {
        Press("1234567.89");
        // 1234567 and the 8 make eight digits, so the final 9 is dropped.
        Assert.Equal("1234567.8", _calculator.Display);
    }

    [Fact]
    public void Zeros_typed_first_are_discarded()
    {
        Press("007");
        Assert.Equal("7", _calculator.Display);
        Press("+00.5=");
        Assert.Equal("7.5", _calculator.Display);
    }

    [Fact]
    public void Backspace_removes_the_last_key_down_to_zero_then_a_new_number_starts()
    {
        Press("12.5B");
        Assert.Equal("12.", _calculator.Display);
        Press("B");
        Assert.Equal("12", _calculator.Display);
        Press("BB");
        Assert.Equal("0", _calculator.Display);
        Press("3");
        Assert.Equal("3", _calculator.Display);
    }

    [Theory]
    [InlineData("7+2=", "9", "7 Add 2")]
    [InlineData("7-9=", "-2", "7 Subtract 9")]
    [InlineData("7*2=", "14", "7 Multiply 2")]
    [InlineData("7/2=", "3.5", "7 Divide 2")]
    public void Each_operation_gives_its_result_and_sum_line_on_equals(string keys, string display, string sumLine)
    {
        Press(keys);
        Assert.Equal(display, _calculator.Display);
        Assert.Equal(sumLine, SumLine());
        Assert.False(_calculator.IsError);
    }

    [Fact]
    public void Chained_operations_work_out_the_pending_sum_first()
    {
        var sumLines = new List<string>();
        _calculator.StoredSumChanged += (sender, e) => sumLines.Add(SumLine());
        Press("2+3*");
        // Pressing '*' with 2+3 pending works out 5, stores it as operand A and leaves operand B
        // empty, hence the trailing space.
        Assert.Equal("5 Multiply ", SumLine());
        Press("4=");
        Assert.Equal("20", _calculator.Display);
        Assert.Equal("5 Multiply 4", SumLine());
        Assert.Contains("2 Add 3", sumLines);
        // A zero typed as operand B is still worked out before the next operator.
        Press("C5*0+3=");
        Assert.Equal("3", _calculator.Display);
    }

    [Fact]
    public void An_operator_pressed_twice_replaces_the_first()
    {
        var changes = 0;
        Press("6+");
        // The handler is attached after "6+", so it counts only the change made by the replacing
        // '*'.
        _calculator.StoredSumChanged += (sender, e) => changes++;
        Press("*");
        Assert.Equal("6 Multiply ", SumLine());
        Assert.Equal(1, changes);
        Press("3=");
        Assert.Equal("18", _calculator.Display);
    }

    [Theory]
    [InlineData("1/0=")]
    [InlineData("99999999+1=")]
    public void An_error_freezes_every_key_but_clear(string keys)
    {
        // Both a division by zero and a sum past eight digits (99999999 + 1 = 100000000) put the
        // calculator into error with an empty display.
        Press(keys);
        Assert.True(_calculator.IsError);
        Assert.Equal(string.Empty, _calculator.Display);
        // Digit, separator, operator, equals and backspace keys are all ignored while the error
        // lasts.
        Press("5.+=B");
        Assert.True(_calculator.IsError);
        Assert.Equal(string.Empty, _calculator.Display);
        Press("C");
        Assert.False(_calculator.IsError);
        Assert.Equal("0", _calculator.Display);
        Assert.Equal(" None ", SumLine());
        Press("2+2=");
        Assert.Equal("4", _calculator.Display);
    }

    [Fact]
    public void A_comma_separator_is_used_for_typing_and_for_results()
    {
        // Only the decimal separator is set: the '.' key types "," and results are written with it
        // too.
        _calculator.NumberFormatInfo = new NumberFormatInfo { NumberDecimalSeparator = "," };
        Press(".5");
        Assert.Equal("0,5", _calculator.Display);
        Press("+1.=");
        Assert.Equal("1,5", _calculator.Display);
        Assert.Equal("0,5 Add 1", SumLine());
    }

    [Fact]
    public void Digits_outside_zero_to_nine_are_rejected()
    {
        Assert.Throws<ArgumentOutOfRangeException>(() => _calculator.Digit(10));
        Assert.Throws<ArgumentOutOfRangeException>(() => _calculator.Digit(-1));
        Assert.Equal("0", _calculator.Display);
    }

    [Fact]
    public void Undefined_operations_and_none_are_rejected_even_with_an_operator_pending()
    {
        Assert.Throws<ArgumentOutOfRangeException>(() => _calculator.Operation((CalculatorOperations)99));
        Assert.Throws<ArgumentOutOfRangeException>(() => _calculator.Operation(CalculatorOperations.None));
        Press("2+");
        // None is rejected even while Add is pending, and the pending sum survives, so "3=" still
        // gives 5.
        Assert.Throws<ArgumentOutOfRangeException>(() => _calculator.Operation(CalculatorOperations.None));
        Press("3=");
        Assert.Equal("5", _calculator.Display);
    }
}
