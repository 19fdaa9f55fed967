-- A sample library, listed on the "Libs" tab.
ExampleLib = {}
