-- A sample custom script.
print("example script loaded")
