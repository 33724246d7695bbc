namespace RTBExVB { }
