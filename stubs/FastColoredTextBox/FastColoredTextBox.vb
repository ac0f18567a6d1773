' Stand-in for the FastColoredTextBox editor control (namespace FastColoredTextBoxNS), written from 007's callers.
Namespace FastColoredTextBoxNS
End Namespace
