using System;
using SyreVan.BigCalculator.CalculatorCore;

// Presses the keys of the first argument, in order, on one calculator, and prints the display
// and the sum line each time the calculator says they changed.
var calculator = CalculatorFactory.GetCalculator();
calculator.DisplayChanged += (sender, e) =>
    Console.WriteLine(calculator.IsError ? "display: error" : "display: " + calculator.Display);
calculator.StoredSumChanged += (sender, e) =>
    Console.WriteLine("sum line: " + calculator.StoredOperandA + " " + calculator.StoredOperator + " " + calculator.StoredOperandB);

var keys = args.Length > 0 ? args[0] : "12.5+3*2=";
foreach (var key in keys)
{
    Console.WriteLine("key " + key);
    switch (key)
    {
        case >= '0' and <= '9': calculator.Digit(key - '0'); break;
        case '.': calculator.Decimal(); break;
        case '+': calculator.Operation(CalculatorOperations.Add); break;
        case '-': calculator.Operation(CalculatorOperations.Subtract); break;
        case '*': calculator.Operation(CalculatorOperations.Multiply); break;
        case '/': calculator.Operation(CalculatorOperations.Divide); break;
        case '=': calculator.Equals(); break;
        case 'C': calculator.Clear(); break;
        case 'B': calculator.Backspace(); break;
        default: Console.WriteLine("unknown key '" + key + "' skipped"); break;
    }
}
