-- A sample plugin script, listed on the "Sidas Auto Carry" tab.
print("example plugin loaded")
