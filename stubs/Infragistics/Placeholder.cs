namespace Infragistics { }
