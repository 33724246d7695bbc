// Lets the part's tests reach its internal designer classes.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Parts.Tests")]
