' Extends the designer collection editor so a collection property is edited in a restyled dialog
' with move, sort, selection and copy commands, an asterisk in the title for changes, and a
' confirmation before discarding them. When EditValue runs, the base editor calls
' CreateCollectionForm, which takes a deep copy of the property's current collection through
' CopyObject and reads the optional custom attributes on the edited property to decide naming,
' copying, adding, uniqueness, size, title and icons. It then finds the base form's list, grid and
' buttons, and adds a copy button, a replacement cancel button and a context menu. Menu commands
' rearrange the ListBox entries, and SaveList rebuilds a fresh collection from them in list order,
' writing it to the property at once and again when EditValue returns. Closing without OK goes
' through OnCancel and CancelChanges, which put the copy back. The shared fields and events are
' common to every instance, so they reflect whichever editor last set them.
Imports System.Design
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports System.ComponentModel.Design
Imports System
Imports System.collections
Imports System.IO
Imports System.Reflection
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports Microsoft.Win32

''' <summary>
''' Customized CollectionEditor class to allow for improved visability and additional collection functionality.
''' </summary>
''' <remarks></remarks>
Public Class ScreenCollectionEditor
    Inherits CollectionEditor

    ''' <summary>
    ''' Base64-encoded image data that Base64ToImage turns into the image of the control using it:
    ''' AddIcon64 for the Add menu item, RemoveIcon64 for Remove, CopyIcon64 for both the copy
    ''' button and the Copy item, and the four arrow constants for Top, Bottom, Up and Down.
    ''' </summary>
    Public Const AddIcon64 As String = "R0lGODlhEAAQAIf7AAAAAAAAMwAAZgAAmQAAzAAA/wArAAArMwArZgArmQArzAAr/wBVAABVMwBVZgBVmQBVzABV/wCAAACAMwCAZgCAmQCAzACA/wCqAACqMwCqZgCqmQCqzACq/wDVAADVMwDVZgDVmQDVzADV/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMrADMrMzMrZjMrmTMrzDMr/zNVADNVMzNVZjNVmTNVzDNV/zOAADOAMzOAZjOAmTOAzDOA/zOqADOqMzOqZjOqmTOqzDOq/zPVADPVMzPVZjPVmTPVzDPV/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YrAGYrM2YrZmYrmWYrzGYr/2ZVAGZVM2ZVZmZVmWZVzGZV/2aAAGaAM2aAZmaAmWaAzGaA/2aqAGaqM2aqZmaqmWaqzGaq/2bVAGbVM2bVZmbVmWbVzGbV/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5krAJkrM5krZpkrmZkrzJkr/5lVAJlVM5lVZplVmZlVzJlV/5mAAJmAM5mAZpmAmZmAzJmA/5mqAJmqM5mqZpmqmZmqzJmq/5nVAJnVM5nVZpnVmZnVzJnV/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wrAMwrM8wrZswrmcwrzMwr/8xVAMxVM8xVZsxVmcxVzMxV/8yAAMyAM8yAZsyAmcyAzMyA/8yqAMyqM8yqZsyqmcyqzMyq/8zVAMzVM8zVZszVmczVzMzV/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8rAP8rM/8rZv8rmf8rzP8r//9VAP9VM/9VZv9Vmf9VzP9V//+AAP+AM/+AZv+Amf+AzP+A//+qAP+qM/+qZv+qmf+qzP+q///VAP/VM//VZv/Vmf/VzP/V////AP//M///Zv//mf//zP///wAAAAAAAAAAAAAAACH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAAAACwAAAAAEAAQAAAIUwABCBxIsKDBgwgTJsQgBAMGhQIx2LMnBCIADMyYPUTYsCEzUR03EsQgqiSnkiVFDiQpRw6elnJEqYzYsSVDhguROJl5UAgSJDwNOmxosajRowEBADs="
    Public Const RemoveIcon64 As String = "R0lGODlhEAAQAIf7AAAAAAAAMwAAZgAAmQAAzAAA/wArAAArMwArZgArmQArzAAr/wBVAABVMwBVZgBVmQBVzABV/wCAAACAMwCAZgCAmQCAzACA/wCqAACqMwCqZgCqmQCqzACq/wDVAADVMwDVZgDVmQDVzADV/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMrADMrMzMrZjMrmTMrzDMr/zNVADNVMzNVZjNVmTNVzDNV/zOAADOAMzOAZjOAmTOAzDOA/zOqADOqMzOqZjOqmTOqzDOq/zPVADPVMzPVZjPVmTPVzDPV/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YrAGYrM2YrZmYrmWYrzGYr/2ZVAGZVM2ZVZmZVmWZVzGZV/2aAAGaAM2aAZmaAmWaAzGaA/2aqAGaqM2aqZmaqmWaqzGaq/2bVAGbVM2bVZmbVmWbVzGbV/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5krAJkrM5krZpkrmZkrzJkr/5lVAJlVM5lVZplVmZlVzJlV/5mAAJmAM5mAZpmAmZmAzJmA/5mqAJmqM5mqZpmqmZmqzJmq/5nVAJnVM5nVZpnVmZnVzJnV/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wrAMwrM8wrZswrmcwrzMwr/8xVAMxVM8xVZsxVmcxVzMxV/8yAAMyAM8yAZsyAmcyAzMyA/8yqAMyqM8yqZsyqmcyqzMyq/8zVAMzVM8zVZszVmczVzMzV/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8rAP8rM/8rZv8rmf8rzP8r//9VAP9VM/9VZv9Vmf9VzP9V//+AAP+AM/+AZv+Amf+AzP+A//+qAP+qM/+qZv+qmf+qzP+q///VAP/VM//VZv/Vmf/VzP/V////AP//M///Zv//mf//zP///wAAAAAAAAAAAAAAACH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAABACwAAAAAEAAQAAAIeAAD1EOjLIDBgwgPZrrBpWBCg5kOEhtzI0ZEhMpuTDqoTxkaGRoPftz4cFjFScomxZD08GA9MRVvoGmJMUYMGTQPQsNhs2LOaFtiiFEmxmLLejdWzDSIJkbLojccGhQjJiExAzFIHsxYD2EmAEMfosQYNqfZs2gDAgA7"
    Public Const CopyIcon64 As String = "iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAYAAAAf8/9hAAAABGdBTUEAALGOfPtRkwAAACBjSFJNAAB6JQAAgIMAAPn/AACA6QAAdTAAAOpgAAA6mAAAF2+SX8VGAAAACXBIWXMAAAsSAAALEgHS3X78AAAB/UlEQVQ4T6WR30tTYRjH3z/FlCHljTd25U1E+QMDhcKLhAItutqFXnUlKQpZzpjgdFuo8xfb7ExPRDpRmTrnL6bOlTVxKegGUzlHp3N6Zt/e9x3TWkuFHvich/O+7/fz8pxDAPwXRJz4BoYw7uWYh9zoEmfwxiAWpAokwwXJZRp04XlND24XVmTT15TBBMQ25qX9omJnP9HSOwK704vHlU1XSoh5eJF2wO4DhCXA45fRbPoMYUqGdUKCxSGhY1iCdmCP86QxkJsIM0iX6GJ5XienMcgHUQRCYS5Irrq+HeQ8czLOJcRodfDNducpNEMyXgnbqOr0o3d0l6//XpX6EMRZGVmlgwwuITo6L5v7KKJgR4pgI7CPr/5dGD8FeahBiHE8a/t4qgniVulH3HzYj8zibrZNCJv3OKqc36w2+vBC9wXvLBtckCj5UMHa1jGcKwfQCwtQPXjPluMCORzF6o8QFr8H4PJsYnx+HTXt8d9b3ReGWhdE2VsfSmqXOXphDqrC1gtBTkH5X1Rpl7lAoeOFJAUr/iOMuWXYJvfQ1u9CRp42LmCPVFTUzdKGP25O0GqdRvo9Ddv+t+DRSwciJ2cwDrhhsC1A/2GO38zCOvMUbtx9TY9dIshT2+nXtnAyi01QFRmQkd+C9PtNNNyAtDv19NglguuScvH6gPwCW2kOoaPzmfwAAAAASUVORK5CYII="
    Public Const ArrowTopIcon64 As String = "R0lGODlhEAAQAIcPAAAAAIAAAACAAICAAAAAgIAAgACAgICAgMDAwP8AAAD/AP//AAAA//8A/wD//////wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAMwAAZgAAmQAAzAAA/wAzAAAzMwAzZgAzmQAzzAAz/wBmAABmMwBmZgBmmQBmzABm/wCZAACZMwCZZgCZmQCZzACZ/wDMAADMMwDMZgDMmQDMzADM/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMzADMzMzMzZjMzmTMzzDMz/zNmADNmMzNmZjNmmTNmzDNm/zOZADOZMzOZZjOZmTOZzDOZ/zPMADPMMzPMZjPMmTPMzDPM/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YzAGYzM2YzZmYzmWYzzGYz/2ZmAGZmM2ZmZmZmmWZmzGZm/2aZAGaZM2aZZmaZmWaZzGaZ/2bMAGbMM2bMZmbMmWbMzGbM/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5kzAJkzM5kzZpkzmZkzzJkz/5lmAJlmM5lmZplmmZlmzJlm/5mZAJmZM5mZZpmZmZmZzJmZ/5nMAJnMM5nMZpnMmZnMzJnM/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wzAMwzM8wzZswzmcwzzMwz/8xmAMxmM8xmZsxmmcxmzMxm/8yZAMyZM8yZZsyZmcyZzMyZ/8zMAMzMM8zMZszMmczMzMzM/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8zAP8zM/8zZv8zmf8zzP8z//9mAP9mM/9mZv9mmf9mzP9m//+ZAP+ZM/+ZZv+Zmf+ZzP+Z///MAP/MM//MZv/Mmf/MzP/M////AP//M///Zv//mf//zP///yH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAAAACwAAAAAEAAQAAAIXgABcBlIsGBBAAINKhyIsKHDhxAdcokYEZChGBQdGjoU6xDGjIAOrVp1iMtHiBtjdTzUxSREMSJZjsHRBYfLhiEtcmHZpcoWnyc10uSyJSNCLoa2ACpqtKnTp1AzBgQAOw=="
    Public Const ArrowBottomIcon64 As String = "R0lGODlhEAAQAIcPAAAAAIAAAACAAICAAAAAgIAAgACAgICAgMDAwP8AAAD/AP//AAAA//8A/wD//////wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAMwAAZgAAmQAAzAAA/wAzAAAzMwAzZgAzmQAzzAAz/wBmAABmMwBmZgBmmQBmzABm/wCZAACZMwCZZgCZmQCZzACZ/wDMAADMMwDMZgDMmQDMzADM/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMzADMzMzMzZjMzmTMzzDMz/zNmADNmMzNmZjNmmTNmzDNm/zOZADOZMzOZZjOZmTOZzDOZ/zPMADPMMzPMZjPMmTPMzDPM/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YzAGYzM2YzZmYzmWYzzGYz/2ZmAGZmM2ZmZmZmmWZmzGZm/2aZAGaZM2aZZmaZmWaZzGaZ/2bMAGbMM2bMZmbMmWbMzGbM/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5kzAJkzM5kzZpkzmZkzzJkz/5lmAJlmM5lmZplmmZlmzJlm/5mZAJmZM5mZZpmZmZmZzJmZ/5nMAJnMM5nMZpnMmZnMzJnM/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wzAMwzM8wzZswzmcwzzMwz/8xmAMxmM8xmZsxmmcxmzMxm/8yZAMyZM8yZZsyZmcyZzMyZ/8zMAMzMM8zMZszMmczMzMzM/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8zAP8zM/8zZv8zmf8zzP8z//9mAP9mM/9mZv9mmf9mzP9m//+ZAP+ZM/+ZZv+Zmf+ZzP+Z///MAP/MM//MZv/Mmf/MzP/M////AP//M///Zv//mf//zP///yH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAAAACwAAAAAEAAQAAAIXQABCBxIsKDBgwgTKlw4kIuhLYC2LDSEowsXiQYBHQJkiMuhLl2qbBEZg6CYQ6s+jqmIg0vJgoYOxYp16KNLhBpXpbyZMCbNlwo5Al3IhaFRLkiTKlUqcKnTpAACAgA7"
    Public Const ArrowUpIcon64 As String = "R0lGODlhEAAQAIcPAAAAAIAAAACAAICAAAAAgIAAgACAgICAgMDAwP8AAAD/AP//AAAA//8A/wD//////wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAMwAAZgAAmQAAzAAA/wAzAAAzMwAzZgAzmQAzzAAz/wBmAABmMwBmZgBmmQBmzABm/wCZAACZMwCZZgCZmQCZzACZ/wDMAADMMwDMZgDMmQDMzADM/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMzADMzMzMzZjMzmTMzzDMz/zNmADNmMzNmZjNmmTNmzDNm/zOZADOZMzOZZjOZmTOZzDOZ/zPMADPMMzPMZjPMmTPMzDPM/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YzAGYzM2YzZmYzmWYzzGYz/2ZmAGZmM2ZmZmZmmWZmzGZm/2aZAGaZM2aZZmaZmWaZzGaZ/2bMAGbMM2bMZmbMmWbMzGbM/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5kzAJkzM5kzZpkzmZkzzJkz/5lmAJlmM5lmZplmmZlmzJlm/5mZAJmZM5mZZpmZmZmZzJmZ/5nMAJnMM5nMZpnMmZnMzJnM/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wzAMwzM8wzZswzmcwzzMwz/8xmAMxmM8xmZsxmmcxmzMxm/8yZAMyZM8yZZsyZmcyZzMyZ/8zMAMzMM8zMZszMmczMzMzM/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8zAP8zM/8zZv8zmf8zzP8z//9mAP9mM/9mZv9mmf9mzP9m//+ZAP+ZM/+ZZv+Zmf+ZzP+Z///MAP/MM//MZv/Mmf/MzP/M////AP//M///Zv//mf//zP///yH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAAAACwAAAAAEAAQAAAIVQABCBxIsKDBgwgTKuSikCAgQzEaAjB0KNahiAkBHVq16hAXjAYpxrJ4qMtHg2I2lhyDowuOkwM1PuRSskuVLTdBEjTUksuWhlwMbQH0U6LRo0iRBgQAOw=="
    Public Const ArrowDownIcon64 As String = "R0lGODlhEAAQAIcPAAAAAIAAAACAAICAAAAAgIAAgACAgICAgMDAwP8AAAD/AP//AAAA//8A/wD//////wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAMwAAZgAAmQAAzAAA/wAzAAAzMwAzZgAzmQAzzAAz/wBmAABmMwBmZgBmmQBmzABm/wCZAACZMwCZZgCZmQCZzACZ/wDMAADMMwDMZgDMmQDMzADM/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMzADMzMzMzZjMzmTMzzDMz/zNmADNmMzNmZjNmmTNmzDNm/zOZADOZMzOZZjOZmTOZzDOZ/zPMADPMMzPMZjPMmTPMzDPM/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YzAGYzM2YzZmYzmWYzzGYz/2ZmAGZmM2ZmZmZmmWZmzGZm/2aZAGaZM2aZZmaZmWaZzGaZ/2bMAGbMM2bMZmbMmWbMzGbM/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5kzAJkzM5kzZpkzmZkzzJkz/5lmAJlmM5lmZplmmZlmzJlm/5mZAJmZM5mZZpmZmZmZzJmZ/5nMAJnMM5nMZpnMmZnMzJnM/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wzAMwzM8wzZswzmcwzzMwz/8xmAMxmM8xmZsxmmcxmzMxm/8yZAMyZM8yZZsyZmcyZzMyZ/8zMAMzMM8zMZszMmczMzMzM/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8zAP8zM/8zZv8zmf8zzP8z//9mAP9mM/9mZv9mmf9mzP9m//+ZAP+ZM/+ZZv+Zmf+ZzP+Z///MAP/MM//MZv/Mmf/MzP/M////AP//M///Zv//mf//zP///yH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAAAACwAAAAAEAAQAAAIVQABCBxIsKDBgwgTKlw4kIuhLYC2LDSEowsXiQYBHQJkiMuhLl2qbBEZg6CYQ6s+jqmIg0vJgoYOxYp16KNLhBpXpbyZMCbNlwo5Al3IhaHRo0gFBgQAOw=="

    ''' <summary>
    ''' Images for the Sort Asc, Sort Desc and Reverse menu items, decoded the same way while the
    ''' context menu is built.
    ''' </summary>
    Public Const SortAscIcon64 As String = "R0lGODlhEAAQAIf7AAAAAAAAMwAAZgAAmQAAzAAA/wArAAArMwArZgArmQArzAAr/wBVAABVMwBVZgBVmQBVzABV/wCAAACAMwCAZgCAmQCAzACA/wCqAACqMwCqZgCqmQCqzACq/wDVAADVMwDVZgDVmQDVzADV/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMrADMrMzMrZjMrmTMrzDMr/zNVADNVMzNVZjNVmTNVzDNV/zOAADOAMzOAZjOAmTOAzDOA/zOqADOqMzOqZjOqmTOqzDOq/zPVADPVMzPVZjPVmTPVzDPV/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YrAGYrM2YrZmYrmWYrzGYr/2ZVAGZVM2ZVZmZVmWZVzGZV/2aAAGaAM2aAZmaAmWaAzGaA/2aqAGaqM2aqZmaqmWaqzGaq/2bVAGbVM2bVZmbVmWbVzGbV/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5krAJkrM5krZpkrmZkrzJkr/5lVAJlVM5lVZplVmZlVzJlV/5mAAJmAM5mAZpmAmZmAzJmA/5mqAJmqM5mqZpmqmZmqzJmq/5nVAJnVM5nVZpnVmZnVzJnV/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wrAMwrM8wrZswrmcwrzMwr/8xVAMxVM8xVZsxVmcxVzMxV/8yAAMyAM8yAZsyAmcyAzMyA/8yqAMyqM8yqZsyqmcyqzMyq/8zVAMzVM8zVZszVmczVzMzV/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8rAP8rM/8rZv8rmf8rzP8r//9VAP9VM/9VZv9Vmf9VzP9V//+AAP+AM/+AZv+Amf+AzP+A//+qAP+qM/+qZv+qmf+qzP+q///VAP/VM//VZv/Vmf/VzP/V////AP//M///Zv//mf//zP///wAAAAAAAAAAAAAAACH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAABACwAAAAAEAAQAAAIhwADCNQhsGBBAAYDaNKhKaFAhAbVpMnhMABEgct+7MuhzOHFAGrUUMqRxqPBHwKV5ViW8KKaHA1z4BjTsqLNj5N6ZerFaFjNgr0EMlpkMuEwLcQMoiEGgBiagsoKTUqoDIDVpAInFRJIz+ANADEKDivkM4Akg1U7BtBXaMskSYXOGpxqs26AgAA7"
    Public Const SortDescIcon64 As String = "R0lGODlhEAAQAIf7AAAAAAAAMwAAZgAAmQAAzAAA/wArAAArMwArZgArmQArzAAr/wBVAABVMwBVZgBVmQBVzABV/wCAAACAMwCAZgCAmQCAzACA/wCqAACqMwCqZgCqmQCqzACq/wDVAADVMwDVZgDVmQDVzADV/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMrADMrMzMrZjMrmTMrzDMr/zNVADNVMzNVZjNVmTNVzDNV/zOAADOAMzOAZjOAmTOAzDOA/zOqADOqMzOqZjOqmTOqzDOq/zPVADPVMzPVZjPVmTPVzDPV/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YrAGYrM2YrZmYrmWYrzGYr/2ZVAGZVM2ZVZmZVmWZVzGZV/2aAAGaAM2aAZmaAmWaAzGaA/2aqAGaqM2aqZmaqmWaqzGaq/2bVAGbVM2bVZmbVmWbVzGbV/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5krAJkrM5krZpkrmZkrzJkr/5lVAJlVM5lVZplVmZlVzJlV/5mAAJmAM5mAZpmAmZmAzJmA/5mqAJmqM5mqZpmqmZmqzJmq/5nVAJnVM5nVZpnVmZnVzJnV/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wrAMwrM8wrZswrmcwrzMwr/8xVAMxVM8xVZsxVmcxVzMxV/8yAAMyAM8yAZsyAmcyAzMyA/8yqAMyqM8yqZsyqmcyqzMyq/8zVAMzVM8zVZszVmczVzMzV/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8rAP8rM/8rZv8rmf8rzP8r//9VAP9VM/9VZv9Vmf9VzP9V//+AAP+AM/+AZv+Amf+AzP+A//+qAP+qM/+qZv+qmf+qzP+q///VAP/VM//VZv/Vmf/VzP/V////AP//M///Zv//mf//zP///wAAAAAAAAAAAAAAACH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAABACwAAAAAEAAQAAAIhAADTOqVqRejYQESJgSgMECvhIwWNVw4McAwLcQqMmyorNCkigE2KpxUKCG9iSItFkIYQBJKhfoKbZkkqZDLhilB4qyoQ2dOTTo0gcypJk2OiWiIASCGJuGyH/tyKOMIoGrGAGrUUMqRZuINADEU/kioLMcyqlOx5hCaA8eYiR91yg0QEAA7"
    Public Const ReverseIcon64 As String = "R0lGODlhEAAQAIf7AAAAAAAAMwAAZgAAmQAAzAAA/wArAAArMwArZgArmQArzAAr/wBVAABVMwBVZgBVmQBVzABV/wCAAACAMwCAZgCAmQCAzACA/wCqAACqMwCqZgCqmQCqzACq/wDVAADVMwDVZgDVmQDVzADV/wD/AAD/MwD/ZgD/mQD/zAD//zMAADMAMzMAZjMAmTMAzDMA/zMrADMrMzMrZjMrmTMrzDMr/zNVADNVMzNVZjNVmTNVzDNV/zOAADOAMzOAZjOAmTOAzDOA/zOqADOqMzOqZjOqmTOqzDOq/zPVADPVMzPVZjPVmTPVzDPV/zP/ADP/MzP/ZjP/mTP/zDP//2YAAGYAM2YAZmYAmWYAzGYA/2YrAGYrM2YrZmYrmWYrzGYr/2ZVAGZVM2ZVZmZVmWZVzGZV/2aAAGaAM2aAZmaAmWaAzGaA/2aqAGaqM2aqZmaqmWaqzGaq/2bVAGbVM2bVZmbVmWbVzGbV/2b/AGb/M2b/Zmb/mWb/zGb//5kAAJkAM5kAZpkAmZkAzJkA/5krAJkrM5krZpkrmZkrzJkr/5lVAJlVM5lVZplVmZlVzJlV/5mAAJmAM5mAZpmAmZmAzJmA/5mqAJmqM5mqZpmqmZmqzJmq/5nVAJnVM5nVZpnVmZnVzJnV/5n/AJn/M5n/Zpn/mZn/zJn//8wAAMwAM8wAZswAmcwAzMwA/8wrAMwrM8wrZswrmcwrzMwr/8xVAMxVM8xVZsxVmcxVzMxV/8yAAMyAM8yAZsyAmcyAzMyA/8yqAMyqM8yqZsyqmcyqzMyq/8zVAMzVM8zVZszVmczVzMzV/8z/AMz/M8z/Zsz/mcz/zMz///8AAP8AM/8AZv8Amf8AzP8A//8rAP8rM/8rZv8rmf8rzP8r//9VAP9VM/9VZv9Vmf9VzP9V//+AAP+AM/+AZv+Amf+AzP+A//+qAP+qM/+qZv+qmf+qzP+q///VAP/VM//VZv/Vmf/VzP/V////AP//M///Zv//mf//zP///wAAAAAAAAAAAAAAACH/C05FVFNDQVBFMi4wAwEBAAAh+QQBAAAAACwAAAAAEAAQAAAIhAABCBxIsKDBgwgJhtrEMI6agtE2DdwUx6Emg5vUABFIcQ0QNdEUbtKRQyAcNWp06Lg4Mc5KgWoWAsnxcGJKaDABREtZcmAcODqWEVzmsidHlywFhkr5Q6FGNZui1Vu4JkdSmGqCqHHo8IEaoUOB5iBJkoyyg8s0/ciR44emkAnjyi0YEAA7"
    ''' <summary>
    ''' Image for the Select All menu item; Invert Selection is added with text only.
    ''' </summary>
    Public Const SelectAllIcon64 As String = "iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAYAAAAf8/9hAAAAAXNSR0IArs4c6QAAAARnQU1BAACxjwv8YQUAAAAJcEhZcwAADsAAAA7AAWrWiQkAAACRSURBVDhPY6AKCOjd/18qa/V/EBtEE8MG6QGxwQAmQQogRw9ugGya44xX//FhqDJUF6Ab8Onn//8vv/z/f//D//9XXv3/f/Lp//977//HbQAyACnCpnnjTVQDUAC6C7BpXnIZjwvQDcCmecZZEryATXPvCRK8gE1z0yESvIAPQ5Xh9gJZgBzTUPRQnJnIBwwMAFw/Hu/EnLjuAAAAAElFTkSuQmCC"

    ''' <summary>
    ''' Shared state has one copy for all editor instances, so a second editor overwrites what the
    ''' first recorded. _IsLoaded is set by OnLoad and cleared when the form is disposed.
    ''' </summary>
    Private Shared _IsLoaded As Boolean = False
    ''' <summary>
    ''' Reset to False each time a form is created, and set to True only when a close without OK is
    ''' confirmed; EditValue reads it to decide whether to rebuild the returned collection in list
    ''' order.
    ''' </summary>
    Private Shared _IsCancelled As Boolean = False
    ''' <summary>
    ''' Set by both constructors to the instance being built, so it holds the most recently
    ''' constructed editor.
    ''' </summary>
    Private Shared _Editor As ScreenCollectionEditor
    ''' <summary>
    ''' Name of the edited property, refreshed in CreateCollectionForm and again whenever the form
    ''' is activated.
    ''' </summary>
    Private Shared _CollectionName As String
    ''' <summary>
    ''' Fallback image list for the Add drop-down icons, used only when the instance DropImages is
    ''' not set.
    ''' </summary>
    Private Shared _ImageList As ImageList
    ''' <summary>
    ''' Shared events with no arguments: Loaded is raised from OnLoad, Disposed from Form_Disposed,
    ''' and Cancelled from Form_FormClosing after a confirmed cancel.
    ''' </summary>
    Public Shared Event Loaded()
    Public Shared Event Disposed()
    Public Shared Event Cancelled()

    ''' <summary>
    ''' Descriptor of the edited property on Context.Instance; SaveList and CancelChanges write
    ''' through it, and only when it is not read-only.
    ''' </summary>
    Private _Properties As PropertyDescriptor
    ''' <summary>
    ''' Deep copy of the property value taken when the form is created. CancelChanges writes it back
    ''' and IsDirty counts its items; it is set to Nothing if form setup throws.
    ''' </summary>
    Private _Collection As System.Collections.IEnumerable
    ''' <summary>
    ''' Number of items in the copy at load time, compared with the ListBox count by IsDirty.
    ''' </summary>
    Private _InstanceCount As Integer

    ''' <summary>
    ''' m_Title is the form caption captured in SetEditor, to which RefreshScreen appends an
    ''' asterisk. m_Text is an optional caption from the two-argument constructor that replaces the
    ''' base caption.
    ''' </summary>
    Private m_Title As String = String.Empty
    Private m_Text As String = String.Empty
    ''' <summary>
    ''' Item type from TypeAttribute; when it is set, CreateInstance builds this type instead of the
    ''' one the base editor requests.
    ''' </summary>
    Private m_Type As Type = Nothing
    ''' <summary>
    ''' Property names and name prefix read from UniqueAttribute, BaseNameAttribute and
    ''' ItemNameAttribute; CreateInstance uses them to choose which property of a new item receives
    ''' a generated name and what that name starts with.
    ''' </summary>
    Private m_UniqueName As String = String.Empty
    Private m_BaseName As String = String.Empty
    Private m_ItemName As String = String.Empty
    ''' <summary>
    ''' m_IsDirty is the explicit change flag set by SetIsDirty. m_IsOrdered records that a move or
    ''' sort ran since the form was created, which makes EditValue rebuild its result in list order.
    ''' </summary>
    Private m_IsDirty As Boolean = False
    Private m_IsOrdered As Boolean = False
    ''' <summary>
    ''' Instance image list for the Add drop-down; it takes precedence over the shared ImageList.
    ''' </summary>
    Private _DropImages As ImageList
    ''' <summary>
    ''' Set from NoCopyAttribute or by NoCopy, and from NoAddAttribute. Either one makes CanCopy
    ''' false; m_NoAdd also hides the Add and Remove buttons and leaves Add, Remove and Copy out of
    ''' the context menu.
    ''' </summary>
    Private m_NoCopy As Boolean = False
    Private m_NoAdd As Boolean = False

    ''' <summary>
    ''' Imagelist to be used when selecting a Drop Down Icon
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DropImages() As ImageList
        Get
            Return _DropImages
        End Get
        Set(ByVal value As ImageList)
            _DropImages = value
        End Set
    End Property
    ''' <summary>
    ''' Is Property set when the Form is Loaded intensially
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property IsLoaded() As Boolean
        Get
            Return _IsLoaded
        End Get
        Set(ByVal value As Boolean)
            ' Set True by OnLoad and False by Form_Disposed.
            _IsLoaded = value
        End Set
    End Property
    ''' <summary>
    ''' Was the last Editor Cancelled? 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by applications to check if any changes where made as the job propert was never donne</remarks>
    Public Shared Property IsCancelled() As Boolean
        Get
            Return _IsCancelled
        End Get
        Set(ByVal value As Boolean)
            _IsCancelled = value
        End Set
    End Property
    ''' <summary>
    ''' The last editor is saved here 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be Used by Applications to dispose of the last editor</remarks>
    Public Shared Property Editor() As ScreenCollectionEditor
        Get
            Return _Editor
        End Get
        Set(ByVal value As ScreenCollectionEditor)
            _Editor = value
        End Set
    End Property
    ''' <summary>
    ''' Name of the Collection Editors property
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by Applications for RunTime editing</remarks>
    Public Shared Property CollectionName() As String
        Get
            Return _CollectionName
        End Get
        Set(ByVal value As String)
            _CollectionName = value
        End Set
    End Property
    ''' <summary>
    ''' Imagelist to be used to help Setup for editing the IconIndex for member icons
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property ImageList() As ImageList
        Get
            Return _ImageList
        End Get
        Set(ByVal value As ImageList)
            _ImageList = value
        End Set
    End Property
    ''' <summary>
    ''' PropertyDescriptor of the Current Editor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by applications for Run Time editing</remarks>
    Public Property Properties() As PropertyDescriptor
        Get
            Return _Properties
        End Get
        Set(ByVal value As PropertyDescriptor)
            _Properties = value
        End Set
    End Property
    ''' <summary>
    ''' Collection Propert of the Editor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by Applications for Run Time Editing</remarks>
    Public Property Collection() As System.Collections.IEnumerable
        Get
            Return _Collection
        End Get
        Set(ByVal value As System.Collections.IEnumerable)
            _Collection = value
        End Set
    End Property
    ''' <summary>
    ''' Instance Count of Objects Loaded for Editing
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by applications for Run Time editing</remarks>
    Public Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property
    ''' <summary>
    ''' The base form's property grid, found by name in CreateCollectionForm; each value change
    ''' marks the editor dirty and can trigger CheckUnique.
    ''' </summary>
    Public WithEvents Grid As PropertyGrid
    ''' <summary>
    ''' Does this Editor require Unique values
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Only Used in special situations</remarks>
    Public Property UniqueValues() As Boolean
    ''' <summary>
    ''' These fields hold the base form's own list and buttons, found by name or position in
    ''' CreateCollectionForm, so the handlers below run alongside the base form's handlers.
    ''' NewCancel, CopyButton and ContextMenu are created by this class instead.
    ''' </summary>
    Public WithEvents ListBox As ListBox
    Public WithEvents OKButton As Button
    Public WithEvents NewCancel As Button
    Public WithEvents UpButton As Button
    Public WithEvents DownButton As Button
    Public WithEvents AddButton As Button
    Public WithEvents RemoveButton As Button
    Public WithEvents CopyButton As Button
    Public WithEvents ContextMenu As ContextMenuStrip
    Public WithEvents Form As Form
    Public Shared Property ActiveParent() As Form

    ''' <summary>
    ''' Customized CollectionEditor class to allow for improved visability and additional collection functionality.
    ''' </summary>
    ''' <param name="Type"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Type As Type)
        ' Registers this instance as the shared Editor. The context menu created here is a
        ' placeholder that CreateCollectionForm replaces when the collection is not an array.
        MyBase.New(Type)
        Me.ContextMenu = New ContextMenuStrip
        Me.m_IsDirty = False
        Editor = Me
    End Sub

    ''' <summary>
    ''' Customized CollectionEditor class to allow for improved visability and additional collection functionality.
    ''' </summary>
    ''' <param name="Type"></param>
    ''' <param name="Text"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Type As Type, ByVal Text As String)
        ' Same as the one-argument constructor, but also keeps Text, which SetEditor uses as the
        ' form caption in place of the base editor's caption or a TitleAttribute.
        MyBase.New(Type)
        Me.ContextMenu = New ContextMenuStrip
        Me.m_IsDirty = False
        Me.m_Text = Text
        Editor = Me

    End Sub

    ''' <summary>
    ''' True when the explicit flag is set, or when the number of list entries no longer matches the
    ''' item count taken at load. This means adds and removes count as changes even if no handler
    ''' set the flag.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Dim mReturn As Boolean = False
            If Me.m_IsDirty = True Then mReturn = True
            ' Counts are compared only while both the copy and the list exist. After a failed form
            ' setup, Collection is Nothing and only the flag matters.
            If Me.Collection IsNot Nothing AndAlso Me.ListBox IsNot Nothing Then
                Dim count As Integer = 0
                If TypeOf Me.Collection Is IEnumerable Then
                    For Each item As Object In Me.Collection
                        count += 1
                    Next
                    ' Example: 3 items at load and one added gives 4 entries, so the editor is
                    ' dirty. The greater-than-zero test skips an emptied list here, which the next
                    ' check catches instead: 3 at load against 0 now.
                    If Me.ListBox.Items.Count > 0 AndAlso count <> Me.ListBox.Items.Count Then
                        mReturn = True
                    End If
                    If Me.InstanceCount <> Me.ListBox.Items.Count Then
                        mReturn = True
                    End If
                End If
            End If
            Return mReturn
        End Get
    End Property
    ''' <summary>
    ''' Does the editor have any Items in its List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by applications for Run Time Editing</remarks>
    Public ReadOnly Property HasItems() As Boolean
        Get
            ' Also false before the form exists, while ListBox is still Nothing; most list
            ' commands check this before touching the list.
            If Me.ListBox Is Nothing OrElse Me.ListBox.Items Is Nothing OrElse Me.ListBox.Items.Count <= 0 Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Dose the editor have any Items Selected on the List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Can be used by applications for Run Time Editing</remarks>
    Public ReadOnly Property HasSelection() As Boolean
        Get
            If Me.ListBox Is Nothing OrElse Me.ListBox.SelectedItems Is Nothing OrElse Me.ListBox.SelectedItems.Count <= 0 Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Can Items be Copyed with the editor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Used by the editor or by Applications</remarks>
    Public ReadOnly Property CanCopy() As Boolean
        Get
            ' Copying is refused when values must be unique, because the copy keeps the source's
            ' property values. It is also refused when NoCopy applies or when adding is disabled.
            If Me.UniqueValues = True OrElse Me.m_NoCopy = True OrElse Me.m_NoAdd = True Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Tag Editor can not Copy List Items
    ''' </summary>
    ''' <remarks>Can be used by Application</remarks>
    Public Sub NoCopy()
        ' Must be called before the form is created to keep the copy button and Copy item out;
        ' CreateCollectionForm replaces the flag only when NoCopyAttribute is present on the
        ' property.
        Me.m_NoCopy = True
    End Sub
    ''' <summary>
    ''' Handles the Ordering of the List as Needed
    ''' </summary>
    ''' <param name="context"></param>
    ''' <param name="provider"></param>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        ' The base call shows the dialog and returns only after it closes, so the code below sees
        ' the user's choice. When entries were moved or sorted and the dialog was not cancelled,
        ' the returned value is replaced by a collection rebuilt in list order.
        Dim mEditValue As Object = MyBase.EditValue(context, provider, value)
        If ScreenCollectionEditor.IsCancelled = False AndAlso Me.m_IsOrdered = True Then mEditValue = Me.SaveList(mEditValue)
        Return mEditValue
    End Function
    ''' <summary>
    ''' Simular to the Cancel Button this Procedure will set the Collection property back to the items loaded from the context object when the editor opened
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub CancelChanges()
        ' After the base discards its pending changes, the copy taken at load is written back to
        ' the property. This undoes anything SaveList wrote while the dialog was open.
        MyBase.CancelChanges()
        If Me.Collection IsNot Nothing AndAlso Me.Properties IsNot Nothing AndAlso Me.Properties.IsReadOnly = False AndAlso TypeOf Me.Collection Is IEnumerable Then
            Me.Properties.SetValue(Me.Context.Instance, Me.Collection)
        End If
    End Sub
    ''' <summary>
    ''' Starts the process of creating an object that is going to be added to the collection
    ''' </summary>
    ''' <param name="itemType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected NotOverridable Overloads Overrides Function CreateInstance(ByVal itemType As Type) As Object
        ' When TypeAttribute is present, its type replaces the requested one, so every Add creates
        ' that type.
        If Me.m_Type IsNot Nothing Then itemType = Me.m_Type
        ' BaseNameFromType supplies the name prefix used when no ItemNameAttribute text exists.
        Dim mBaseName As String = CollectionRunTimeEdit.BaseNameFromType(itemType)
        Dim mValue As Object = MyBase.CreateInstance(itemType)
        Dim mPropertyInfo As PropertyInfo
        Dim mName As String = String.Empty
        Dim mNewName As String = String.Empty
        ' The property that receives the generated name is the unique property, else the property
        ' named by BaseNameAttribute, else Name. If the chosen property does not exist on the new
        ' item, the item is returned unnamed.
        If String.IsNullOrEmpty(Me.m_UniqueName) = False Then
            mPropertyInfo = mValue.GetType().GetProperty(Me.m_UniqueName)
        ElseIf String.IsNullOrEmpty(Me.m_BaseName) = False Then
            mPropertyInfo = mValue.GetType().GetProperty(Me.m_BaseName)
        Else
            mPropertyInfo = mValue.GetType().GetProperty("Name")
        End If
        ' Example: ItemName "Step" with list entries "Step1" and "Step4" gives the new item the
        ' name "Step5".
        If String.IsNullOrEmpty(Me.m_ItemName) = False Then
            mNewName = Me.GetNewName(Me.m_ItemName)
        Else
            mNewName = Me.GetNewName(mBaseName)
        End If
        If mPropertyInfo IsNot Nothing Then mPropertyInfo.SetValue(mValue, mNewName, Nothing)
        Return mValue
    End Function

    Protected Overrides Sub DestroyInstance(ByVal instance As Object)
        MyBase.DestroyInstance(instance)
    End Sub
    ''' <summary>
    ''' Loads the collection editor form. The form's user interface is fully configured based on collection's content type
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function CreateCollectionForm() As System.ComponentModel.Design.CollectionEditor.CollectionForm
        ' Builds the base form first so its controls can be located and changed. Everything inside
        ' the Try depends on the base form's internal control names and positions.
        Dim mCollectionForm As CollectionForm = MyBase.CreateCollectionForm
        Dim mImageList As ImageList = Nothing
        Try
            ' Reset here so state from an earlier form of this editor does not carry over into the
            ' new one.
            Me.m_IsDirty = False
            Me.m_IsOrdered = False
            Me.InstanceCount = 0
            ' Get the Collection Name
            Me.CollectionName = Me.Context.PropertyDescriptor.Name
            ' The descriptor is fetched from the instance by name and kept for SaveList and
            ' CancelChanges, which write through it.
            Me.Properties = TypeDescriptor.GetProperties(Me.Context.Instance).Item(Me.CollectionName)
            If Me.Properties IsNot Nothing Then
                ' CopyObject gives a copy independent of the live collection, so later edits to
                ' items do not change what CancelChanges restores. If both copy strategies fail,
                ' CopyObject returns the same object and the copy is the live collection.
                Me.Collection = DirectCast(CopyObject(Me.Properties.GetValue(Me.Context.Instance)), IEnumerable)
                For Each mInstance As Object In Me.Collection
                    Me.InstanceCount += 1
                Next
            End If
            ' Every custom attribute on the edited property is optional; when one is absent, the
            ' matching behaviour keeps its default.
            Dim mNoCopy As NoCopyAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(NoCopyAttribute)), NoCopyAttribute)
            If mNoCopy IsNot Nothing Then Me.m_NoCopy = mNoCopy.NoCopy
            Dim mNoAdd As NoAddAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(NoAddAttribute)), NoAddAttribute)
            If mNoAdd IsNot Nothing Then
                Me.m_NoAdd = mNoAdd.NoAdd
            Else
                Me.m_NoAdd = False
            End If
            ' UniqueAttribute both turns on the duplicate checks and names the property that
            ' CreateInstance fills with a generated name.
            Dim mUnique As UniqueAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(UniqueAttribute)), UniqueAttribute)
            If mUnique IsNot Nothing Then
                Me.UniqueValues = True
                Me.m_UniqueName = mUnique.Name
            Else
                Me.UniqueValues = False
            End If
            Dim mBaseName As BaseNameAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(BaseNameAttribute)), BaseNameAttribute)
            If mBaseName IsNot Nothing Then
                Me.m_BaseName = mBaseName.Text
            Else
                Me.m_BaseName = Nothing
            End If
            ' Created before the control search, so Form.CancelButton can still be set to it after
            ' the Try even if the search throws.
            Me.NewCancel = New Button
            With mCollectionForm
                ' Controls are found by the base form's internal names inside its outer layout
                ' panel. The up and down buttons are taken by position in that panel's control
                ' collection, index 7 and index 0.
                With CType(.Controls.Item("overArchingTableLayoutPanel"), Control)
                    Me.ListBox = DirectCast(.Controls.Item("listbox"), ListBox)
                    Me.Grid = DirectCast(.Controls.Item("propertyBrowser"), PropertyGrid)
                    With Me.Grid
                        .PropertySort = PropertySort.Categorized
                    End With
                    Me.UpButton = DirectCast(.Controls.Item(7), Button)
                    Me.DownButton = DirectCast(.Controls.Item(0), Button)
                    With DirectCast(.Controls.Item("addRemoveTableLayoutPanel"), TableLayoutPanel)


                        Me.AddButton = DirectCast(.Controls(0), Button)
                        Me.RemoveButton = DirectCast(.Controls(1), Button)
                        If Me.m_NoAdd = True Then
                            Me.AddButton.Visible = False
                            Me.RemoveButton.Visible = False
                        End If
                        ' The copy button is added to the add/remove panel and sized from the
                        ' existing buttons. It starts disabled until ListBox_SelectedIndexChanged
                        ' sees exactly one selected entry.
                        If Me.CanCopy = True Then
                            Me.CopyButton = New Button

                            .Controls.Add(Me.CopyButton)
                            With Me.CopyButton
                                .Width = Me.DownButton.Width
                                .Height = Me.AddButton.Height
                                .Image = Base64ToImage(Me.CopyIcon64)
                                .Enabled = False
                            End With
                            ' The tooltip is tied to the form's lifetime and disposed when the
                            ' form is disposed.
                            Dim mTips As New ToolTip
                            mTips.SetToolTip(Me.CopyButton, "Copy")
                            AddHandler mCollectionForm.Disposed, Sub(sender, args) mTips.Dispose()
                            Me.CopyButton.Visible = True
                            Me.CopyButton.BringToFront()
                        End If
                    End With
                    ' The base cancel button is hidden and removed, and a look-alike NewCancel
                    ' takes its cell at column 1, row 0. This way a cancel goes through
                    ' NewCancel_Click and the confirmation in FormClosing.
                    With DirectCast(.Controls.Item("okCancelTableLayoutPanel"), TableLayoutPanel)
                        Me.OKButton = DirectCast(.Controls.Item("okButton"), Button)
                        Me.OKButton.Dock = DockStyle.Top
                        Dim mCancel As Button = CType(.Controls.Item("cancelButton"), Button)
                        mCancel.Visible = False
                        .Controls.Remove(mCancel)
                        If mCancel IsNot Nothing Then
                            Me.NewCancel.Dock = DockStyle.Top
                            Me.NewCancel.Visible = True
                            Me.NewCancel.AutoSize = mCancel.AutoSize
                            Me.NewCancel.Text = mCancel.Text
                            Me.NewCancel.Width = mCancel.Width
                            Me.NewCancel.Height = mCancel.Height
                            Me.NewCancel.Left = mCancel.Left
                            Me.NewCancel.Top = mCancel.Top
                            Me.NewCancel.FlatStyle = mCancel.FlatStyle
                            Me.NewCancel.Font = mCancel.Font
                            Me.NewCancel.BringToFront()
                        End If
                        .Controls.Add(Me.NewCancel, 1, 0)
                        .Refresh()
                    End With
                    .Refresh()
                End With
            End With
            ' Both handlers added here are detached again in Form_Disposed.
            AddHandler Me.Grid.PropertyValueChanged, AddressOf handleGrid
            AddHandler Me.OKButton.Click, AddressOf handleOK
            ' The context menu is built only for collections that are not arrays; for arrays the
            ' list gets no context menu and the menu handlers never run.
            If Me.Collection IsNot Nothing AndAlso Microsoft.VisualBasic.IsArray(Me.Collection) = False Then
                Me.ContextMenu = New ContextMenuStrip
                With Me.ContextMenu
                    If Me.m_NoAdd = False Then
                        Dim mAdd As New ToolStripMenuItem("Add", Base64ToImage(AddIcon64))
                        ' When the base Add button carries its own drop-down, that drop-down
                        ' becomes the submenu of the Add menu item.
                        If Me.AddButton.ContextMenuStrip IsNot Nothing Then
                            mAdd.DropDown = Me.AddButton.ContextMenuStrip
                            Dim mIcons As DropDownIconsAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(DropDownIconsAttribute)), DropDownIconsAttribute)
                            ' Icons are applied when an instance DropImages list exists or
                            ' DropDownIconsAttribute asks for them, with DropImages taking
                            ' precedence over the shared ImageList.
                            If Me.DropImages IsNot Nothing OrElse (mIcons IsNot Nothing AndAlso mIcons.Icons = True) Then
                                If Me.DropImages IsNot Nothing Then
                                    mImageList = Me.DropImages
                                Else
                                    mImageList = Me.ImageList
                                End If
                                If mImageList IsNot Nothing AndAlso mImageList.Images.Count > 0 Then
                                    mAdd.DropDown.ImageList = mImageList
                                    Dim mIndexes As IconsIndexAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(IconsIndexAttribute)), IconsIndexAttribute)
                                    ' IconsIndexAttribute maps drop-down position to image index,
                                    ' and the text is used only if it contains a comma. Example:
                                    ' "2,,5" gives the first item image 2, skips the second, and
                                    ' gives the third image 5, each only when both the image and
                                    ' the item exist. A single index without a comma falls to the
                                    ' sequential branch.
                                    If mIndexes IsNot Nothing AndAlso String.IsNullOrEmpty(mIndexes.Indexes) = False AndAlso mIndexes.Indexes.Contains(",") = True Then
                                        Dim MyArray() As String = Split(mIndexes.Indexes, ",")
                                        If MyArray.Length > 0 Then
                                            For mDropDownIconIndex As Integer = 0 To MyArray.Length - 1
                                                Dim mIconIndex As String = MyArray(mDropDownIconIndex)
                                                If String.IsNullOrEmpty(mIconIndex) = False AndAlso IsNumeric(mIconIndex) = True Then
                                                    Dim mIndex As Integer = CInt(mIconIndex)
                                                    If mIndex <= mImageList.Images.Count - 1 AndAlso mDropDownIconIndex <= mAdd.DropDown.Items.Count - 1 Then
                                                        Dim mDropDownItem As ToolStripItem = mAdd.DropDown.Items(mDropDownIconIndex)
                                                        If mDropDownItem IsNot Nothing Then
                                                            mDropDownItem.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                                                            mDropDownItem.ImageIndex = mIndex
                                                        End If
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Else
                                        ' Without a usable index list, item i gets image i until
                                        ' either the images or the drop-down items run out. Errors
                                        ' in this loop are swallowed so icon setup cannot stop the
                                        ' form from opening.
                                        Try
                                            For mDropDownIconIndex As Integer = 0 To mImageList.Images.Count - 1
                                                If mDropDownIconIndex > mAdd.DropDown.Items.Count - 1 Then Exit For
                                                Dim mDropDownItem As ToolStripItem = mAdd.DropDown.Items(mDropDownIconIndex)
                                                If mDropDownItem IsNot Nothing Then
                                                    mDropDownItem.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                                                    mDropDownItem.ImageIndex = mDropDownIconIndex
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        End If
                        ' Item Names are the keys that ContextMenu_ItemClicked and
                        ' ContextMenu_Opening look up, so the display texts can change but these
                        ' names must stay in step with those handlers.
                        mAdd.Name = "Add"
                        .Items.Add(mAdd)
                        ' Remove and Copy exist only when adding is allowed, which is why
                        ' ContextMenu_Opening guards both lookups.
                        .Items.Add("Remove", Me.Base64ToImage(Me.RemoveIcon64)).Name = "Remove"
                        If Me.CanCopy = True Then
                            .Items.Add(New ToolStripSeparator)
                            .Items.Add("Copy", Me.Base64ToImage(Me.CopyIcon64)).Name = "Copy"
                        End If
                        .Items.Add(New ToolStripSeparator)
                    End If
                    .Items.Add("Top", Me.Base64ToImage(Me.ArrowTopIcon64)).Name = "Top"
                    .Items.Add("Up", Me.Base64ToImage(Me.ArrowUpIcon64)).Name = "Up"
                    .Items.Add("Down", Me.Base64ToImage(Me.ArrowDownIcon64)).Name = "Down"
                    .Items.Add("Bottom", Me.Base64ToImage(Me.ArrowBottomIcon64)).Name = "Bottom"
                    .Items.Add(New ToolStripSeparator)
                    .Items.Add("Reverse", Me.Base64ToImage(Me.ReverseIcon64)).Name = "Rev"
                    .Items.Add(New ToolStripSeparator)
                    .Items.Add("Sort Asc", Me.Base64ToImage(Me.SortAscIcon64)).Name = "Asc"
                    .Items.Add("Sort Desc", Me.Base64ToImage(Me.SortDescIcon64)).Name = "Desc"
                    .Items.Add(New ToolStripSeparator)
                    .Items.Add("Select All", Me.Base64ToImage(Me.SelectAllIcon64)).Name = "Select All"
                    .Items.Add("Invert Selection").Name = "Invert"
                    .Items.Add(New ToolStripSeparator)
                    ' This item has no Name, so clicking it matches no case in
                    ' ContextMenu_ItemClicked and only closes the menu.
                    .Items.Add("Cancel")
                End With
                Me.ListBox.ContextMenuStrip = Me.ContextMenu
            End If
            ' The form is 750 by 650 unless SizeAttribute supplies a size.
            Dim mSize As SizeAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(SizeAttribute)), SizeAttribute)
            If mSize IsNot Nothing Then
                mCollectionForm.Size = mSize.Size
            Else
                mCollectionForm.Size = New Size(750, 650)
            End If
            Dim mTitle As TitleAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(TitleAttribute)), TitleAttribute)
            If mTitle IsNot Nothing Then mCollectionForm.Text = mTitle.Text
            Dim mType As TypeAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(TypeAttribute)), TypeAttribute)
            If mType IsNot Nothing Then
                Me.m_Type = mType.Type
            Else
                Me.m_Type = Nothing
            End If
            Dim mItemName As ItemNameAttribute = CType(Me.Context.PropertyDescriptor.Attributes.Item(GetType(ItemNameAttribute)), ItemNameAttribute)
            If mItemName IsNot Nothing Then
                Me.m_ItemName = mItemName.Text
            Else
                Me.m_ItemName = Nothing
            End If
            ' SetEditor runs after TitleAttribute is applied, so constructor text overrides the
            ' attribute title, and the final caption becomes m_Title.
            Me.SetEditor(mCollectionForm)
        Catch ex As Exception
            ' Any failure while adapting the form leaves the base form usable. Clearing Collection
            ' turns off the count checks in IsDirty and the restore in CancelChanges.
            Me.Collection = Nothing
        End Try
        ' These steps run even after a failure, so the form is returned with Loaded raised and
        ' IsCancelled reset to False.
        Me.Form = mCollectionForm
        Me.Form.CancelButton = Me.NewCancel
        Me.OnLoad()
        ScreenCollectionEditor.IsCancelled = False
        Return mCollectionForm
    End Function

    ''' <summary>
    ''' Runs on OK clicks. CheckUnique reports and removes a duplicate but does not change the
    ''' dialog result.
    ''' </summary>
    Private Sub handleOK(ByVal sender As Object, ByVal e As EventArgs)
        If Me.UniqueValues = True Then Me.CheckUnique()
    End Sub
    ''' <summary>
    ''' Every grid edit marks the editor dirty; with unique values on, the edited value is checked
    ''' at once.
    ''' </summary>
    Private Sub handleGrid(ByVal sender As Object, ByVal e As PropertyValueChangedEventArgs)
        Me.SetIsDirty()
        If Me.UniqueValues = True Then Me.CheckUnique()
    End Sub

    ''' <summary>
    ''' Allows multiple selection in the list, which MoveTop, MoveBottom, SelectAll and
    ''' InvertSelection rely on.
    ''' </summary>
    Protected Overrides Function CanSelectMultipleInstances() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Appends the next free number to the prefix, for example "Item" and 3 gives "Item3".
    ''' </summary>
    Private Function GetNewName(ByVal baseName As String) As String
        Return baseName & Me.GetMaxListVal(baseName).ToString
    End Function

    ''' <summary>
    ''' Returns one more than the largest number that ends any list entry's text. Example: entries
    ''' "Item1", "Item7" and "Other" give 8.
    ''' </summary>
    Private Function GetMaxListVal(ByVal basename As String) As Integer
        Dim mMinCount As Integer = 1

        ' Now see if item with same name is already in list
        If Me.HasItems Then
            ' Every entry's trailing digits count, whatever text precedes them, so entries with a
            ' different prefix still raise the number.
            For mCount As Integer = 0 To Me.ListBox.Items.Count - 1
                Dim mItem As String = Me.ListBox.Items(mCount).ToString
                Dim mValue As Integer
                If String.IsNullOrEmpty(mItem) = False Then
                    Dim mString As String = String.Empty
                    ' Walks back from the end of the text, collecting digits until the first
                    ' non-digit. Example: "Item12" yields "12", while "Item" yields an empty
                    ' string that TryParse rejects; a digit run too long for Integer is rejected
                    ' as well.
                    For i As Integer = mItem.Length - 1 To 0 Step -1
                        If Char.IsDigit(mItem.ElementAt(i)) = True Then
                            mString = mItem.ElementAt(i) & mString
                        Else
                            Exit For
                        End If
                    Next
                    If Integer.TryParse(mString, mValue) = True Then
                        If mValue > mMinCount Then
                            mMinCount = mValue
                        End If
                    End If
                End If
            Next
            ' With at least one entry, the result is never below 2 because the start value is 1
            ' and 1 is added. An empty list returns 1.
            mMinCount = mMinCount + 1
        End If
        Return mMinCount
    End Function
    ''' <summary>
    ''' Set the form Text and other misc. objects for this editor
    ''' </summary>
    ''' <param name="editor"></param>
    ''' <remarks></remarks>
    Private Sub SetEditor(ByVal editor As CollectionForm)
        ' m_Title is taken after the optional caption override, so RefreshScreen can add or drop
        ' the asterisk from a fixed base text.
        With editor
            If String.IsNullOrEmpty(Me.m_Text) = False Then .Text = Me.m_Text
            Me.m_Title = .Text
            ' Only the children of the form's first control are searched; that is where the
            ' property grid is found and given a visible help pane.
            For Each mControl As Control In .Controls.Item(0).Controls
                If TypeOf mControl Is PropertyGrid Then
                    With DirectCast(mControl, PropertyGrid)
                        .HelpVisible = True
                        .LineColor = SystemColors.InactiveBorder
                        .Refresh()
                    End With
                End If
            Next
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Uses Serialization to Copy objects
    ''' </summary>
    ''' <paramref name="obj">Object to be copied to a copy of itself</paramref>
    Public Shared Function CopyObject(ByVal obj As Object) As Object
        ' Deep copies through binary serialization in memory. The object and everything it
        ' references must be serializable, otherwise the next strategy is tried. A Nothing
        ' argument comes back as Nothing.
        Try
            Using ms As New IO.MemoryStream
                ' Create a Binary formatter
                Dim binFormatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                ' Serialize the Variable
                binFormatter.Serialize(ms, obj)
                ' go to beginning of stream
                ms.Seek(0, IO.SeekOrigin.Begin)
                ' Deserialize the Variable
                Return binFormatter.Deserialize(ms)
            End Using
        Catch ex As Exception
            ' Second strategy: a constructor taking the object itself as its only argument. If
            ' that also fails, the original reference is returned, so callers cannot tell a copy
            ' from the same object.
            Try
                ' Try reflection
                Return Activator.CreateInstance(obj.GetType, New Object() {obj})
            Catch ex2 As Exception
                ' Return unmodified object.
                Return obj
            End Try
        End Try
    End Function
    ''' <summary>
    ''' Checks to see if all items followed the Unique rules if any items in the list failes the check's item will be removed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckUnique() As Boolean
        ' Compares the text each list entry shows, ignoring case, and handles only the first
        ' duplicate per call. It warns, removes that later entry and selects the entry just above
        ' it; Exit For is needed because the list being enumerated has just changed. Example: "a",
        ' "B", "A" removes the third entry and selects the second.
        Dim mBad As Boolean = False
        Dim mString As New Generic.List(Of String)
        Dim mCount As Integer = 0
        If Me.HasItems = True Then
            For Each item As Object In Me.ListBox.Items
                Dim mValue As String = item.ToString
                If String.IsNullOrEmpty(mValue) = False Then
                    If mString.Contains(mValue.ToLower) = False Then
                        mString.Add(mValue.ToLower)
                    Else
                        MessageBox.Show("Warning the Property " & Me.m_UniqueName & ", Value: " & mValue & " is not Unique in the List!", Me.Form.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mCount = Me.ListBox.Items.IndexOf(item)
                        Me.ListBox.Items.Remove(item)
                        mBad = True
                        Exit For
                    End If
                End If
            Next
            If mBad = True AndAlso Me.ListBox.Items.Count > 0 AndAlso mCount - 1 > -1 Then Me.ListBox.SelectedIndex = mCount - 1
        End If
        ' Focus returns to the list and the grid is redrawn whether or not anything was removed.
        If Me.ListBox IsNot Nothing Then
            Me.ListBox.Refresh()
            Me.ListBox.Focus()
        End If
        If Me.Grid IsNot Nothing Then Me.Grid.Refresh()
        ' True means no duplicate was found; False means one entry was removed and others may
        ' remain for a later call.
        If mBad = False Then Return True
        Return False

    End Function
    ''' <summary>
    ''' Set the collection name on activation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form.Activated
        ' The shared CollectionName may have been overwritten by another editor, so it is reset
        ' whenever this form gains focus.
        Me.CollectionName = Me.Context.PropertyDescriptor.Name
    End Sub
    ''' <summary>
    ''' Check if editor can be cancelled and set value back to original value
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>If editor is dirty ask if changes should be cancelled. (Dose not respect options value)</remarks>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Form.FormClosing
        ' Any close whose result is not OK asks OnCancel first, whether it comes from NewCancel,
        ' the Escape key through Form.CancelButton, or the window's close box. A No answer keeps
        ' the form open by setting e.Cancel.
        Dim mCancel As Boolean = e.Cancel
        Dim mReason As CloseReason = e.CloseReason
        If Me.Form.DialogResult <> Windows.Forms.DialogResult.OK Then
            If Me.OnCancel = True Then
                ' Confirmed cancel: restore the copy taken at load, flag the cancel so EditValue
                ' skips SaveList, then notify listeners.
                Me.CancelChanges()
                ScreenCollectionEditor.IsCancelled = True
                RaiseEvent Cancelled()
            Else
                mCancel = True
            End If
        End If
        e.Cancel = mCancel

    End Sub
    ''' <summary>
    ''' Set IsLoaded Flag
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Sets IsLoaded Flag also handles Removeing Elements if Disposed Before Closing</remarks>
    Private Sub Form_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form.Disposed
        ' Undoes what CreateCollectionForm set up: the handlers added there are detached, and the
        ' copy button, replacement cancel button and context menu created there are disposed.
        ScreenCollectionEditor.IsLoaded = False
        If Me.OKButton IsNot Nothing Then RemoveHandler Me.OKButton.Click, AddressOf Me.handleOK
        If Me.Grid IsNot Nothing Then RemoveHandler Me.Grid.PropertyValueChanged, AddressOf Me.handleGrid
        ' Clean-Up Code here

        If Me.CopyButton IsNot Nothing Then Me.CopyButton.Dispose()
        If Me.NewCancel IsNot Nothing Then Me.NewCancel.Dispose()
        If Me.ContextMenu IsNot Nothing Then Me.ContextMenu.Dispose()
        RaiseEvent Disposed()
    End Sub
    ''' <summary>
    ''' Sets IsLoaded Flag
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OnLoad()
        ' Called from CreateCollectionForm before the base editor shows the form, so Loaded fires
        ' while the form is still hidden.
        ScreenCollectionEditor.IsLoaded = True
        RaiseEvent Loaded()
    End Sub
    ''' <summary>
    ''' Called when the Editor is Cancelled, to keep the value's in their original State
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OnCancel() As Boolean
        ' Returns True when nothing changed or the user confirms. The question defaults to No, so
        ' pressing Enter keeps the dialog open.
        Dim mReturn As Boolean = True
        If Me.IsDirty = True Then
            If MessageBox.Show("The Members have changed do you wish to Cancel?", Me.Form.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                mReturn = False
            End If
        Else
            mReturn = True
        End If
        Return mReturn
    End Function
    ''' <summary>
    ''' Sets the Cancel Flag
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub NewCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCancel.Click
        ' Setting Cancel before Close makes FormClosing take the confirmation path.
        Me.Form.DialogResult = DialogResult.Cancel
        Me.Form.Close()
    End Sub
    ''' <summary>
    ''' Sets the OK flag
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' An OK result makes FormClosing skip the cancel confirmation and the restore.
        Me.Form.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Did the Editor Show the Form
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsShown() As Boolean
        Get
            ' False before CreateCollectionForm has stored a form, and whenever the form is
            ' hidden.
            If Me.Form Is Nothing OrElse Me.Form.Visible = False Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' On Help Click Procedure
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Form.HelpButtonClicked
        ' Opens the table of contents of the default help file located by ShowHelpFile.
        ScreenCollectionEditor.ShowHelpFile(Me.Form, "", HelpNavigator.TableOfContents)
    End Sub
    ''' <summary>
    ''' Shows Help File for this Application
    ''' </summary>
    ''' <param name="Parent">The Form that is Calling This</param>
    ''' <param name="PathName">Optional Application Path to Help File Default is Application.exe.chm</param>
    ''' <param name="HelpNavigator">Optional Help Navigator Default is Help Index </param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub ShowHelpFile(ByVal Parent As Form, Optional ByRef PathName As String = "", Optional ByVal HelpNavigator As HelpNavigator = HelpNavigator.Index)
        ' The default path sits next to the executing assembly and is named after it with a .chm
        ' extension; an error while finding it leaves PathName empty. PathName is ByRef, so the
        ' caller's variable receives the last path tried.
        If String.IsNullOrEmpty(PathName) = True Then
            Dim myAssembly As Assembly
            Try
                myAssembly = Assembly.GetExecutingAssembly()
                PathName = IO.Path.GetDirectoryName(myAssembly.Location) & "\" & myAssembly.GetName.Name & ".chm"
            Catch ex As Exception
            Finally
                myAssembly = Nothing
            End Try
        End If
        If IO.File.Exists(PathName) = True Then
            Help.ShowHelp(Parent, PathName, HelpNavigator, "")
        Else
            ' Second try uses the application directory and assembly name from My.Application. If
            ' neither file exists, nothing is shown and no error is raised.
            PathName = IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".chm")
            If IO.File.Exists(PathName) = True Then
                Help.ShowHelp(Parent, PathName, HelpNavigator, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The base form performs the actual move, add or remove; these handlers only mark the editor
    ''' dirty and refresh the caption and member count.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpButton.Click
        Me.SetIsDirty()
    End Sub
    Private Sub DownButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownButton.Click
        Me.SetIsDirty()
    End Sub
    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Me.SetIsDirty()
    End Sub
    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        Me.SetIsDirty()
    End Sub
    ''' <summary>
    ''' If Item is Selected make a copy of the selected item and add it to the collection
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        ' Copying needs exactly one selected entry; the grid's selected object is the item of that
        ' entry.
        If Me.HasItems = True AndAlso Me.ListBox.SelectedItems IsNot Nothing AndAlso Me.ListBox.SelectedItems.Count = 1 Then
            Dim mObject As Object = ScreenCollectionEditor.CopyObject(Me.Grid.SelectedObject)
            If mObject IsNot Nothing Then
                Try
                    ' A writable property named GUID, matched ignoring case, gets a fresh value
                    ' through late binding so the copy does not share the source's identifier.
                    ' Failures are ignored, and the copy then keeps the old value.
                    Dim mProperty As PropertyInfo = mObject.GetType.GetProperty("GUID", BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                    If mProperty IsNot Nothing AndAlso mProperty.CanWrite = True Then
                        mObject.GUID = Guid.NewGuid.ToString
                    End If
                Catch ex As Exception

                End Try
                ' Clicking the base Add button creates and selects a new entry, named by
                ' CreateInstance. Its Value is then replaced by the copy through late binding, and
                ' the grid is pointed at the copy.
                Me.AddButton.PerformClick()
                Me.ListBox.SelectedItem.Value = mObject
                Me.Grid.SelectedObject = mObject
                Me.SetIsDirty()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes Screen on SelectedIndexChanged event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox.SelectedIndexChanged
        ' The copy button follows the selection and is enabled only for exactly one entry.
        If Me.CopyButton IsNot Nothing Then
            If Me.ListBox.SelectedItems IsNot Nothing AndAlso Me.ListBox.SelectedItems.Count = 1 Then
                Me.CopyButton.Enabled = True
            Else
                Me.CopyButton.Enabled = False
            End If
        End If
        'We Were Using this to force the Propert Grid to Update
        Me.RefreshScreen()
    End Sub
    ''' <summary>
    ''' Transforms Base64 encoded String into an Image
    ''' </summary>
    ''' <param name="Base64String">Encoded sting to transform into Image</param>
    ''' <returns>Image</returns>
    ''' <remarks></remarks>
    Public Shared Function Base64ToImage(ByVal Base64String As String) As Image
        ' Convert.FromBase64String throws FormatException for text that is not valid Base64.
        Dim mData As Byte() = Convert.FromBase64String(Base64String)
        ' The stream stays open: the image reads from it for its lifetime.
        Dim mMemoryStream As New MemoryStream(mData, 0, mData.Length)
        mMemoryStream.Write(mData, 0, mData.Length)
        Return Image.FromStream(mMemoryStream, True)
    End Function
    ''' <summary>
    ''' Sets the IsDIrty flag and refreshes the screen
    ''' </summary>
    ''' <param name="IsDirty">Sets value of IsDirty flag</param>
    ''' <remarks></remarks>
    Public Sub SetIsDirty(Optional ByVal IsDirty As Boolean = True)
        ' Passing False clears the flag; RefreshScreen then updates the caption to match.
        Me.m_IsDirty = IsDirty
        Me.RefreshScreen()
    End Sub
    ''' <summary>
    ''' Sets the Editor Forms Title and Lable Values and if in is dirty
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshScreen()
        ' Does nothing until CreateCollectionForm has stored the form. The members label shows the
        ' current count, for example "&Members (4):", where the ampersand marks the access key.
        If Me.Form IsNot Nothing Then
            If Me.ListBox IsNot Nothing Then
                With Me.Form
                    With CType(.Controls.Item("overArchingTableLayoutPanel"), Control)
                        CType(.Controls.Item("membersLabel"), Label).Text = "&Members (" & Me.ListBox.Items.Count & "):"
                    End With
                End With
            End If
            ' Only the explicit flag controls the asterisk; count differences that IsDirty detects
            ' do not show here.
            If Me.m_IsDirty = True Then
                Me.Form.Text = Me.m_Title & "*"
            Else
                Me.Form.Text = Me.m_Title
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes screen on Form Show Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form.Shown
        Me.RefreshScreen()
    End Sub
    ''' <summary>
    ''' Handles the Processing of the Context Menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenu_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenu.ItemClicked
        ' Dispatches on the Name given to each item when the menu was built.
        Select Case e.ClickedItem.Name
            ' When Add has a drop-down, adding happens through its submenu items, so clicking the
            ' parent item does nothing.
            Case "Add"
                If Me.AddButton.ContextMenuStrip Is Nothing Then
                    Me.AddButton.PerformClick()
                End If
            Case "Remove"
                Me.RemoveButton.PerformClick()
            Case "Copy"
                If Me.CopyButton IsNot Nothing Then Me.CopyButton.PerformClick()
            Case "Up"
                Me.UpButton.PerformClick()
            Case "Down"
                Me.DownButton.PerformClick()
            Case "Top"
                Me.MoveTop()
            Case "Bottom"
                Me.MoveBottom()
            Case "Asc"
                Me.SortAsc()
            Case "Desc"
                Me.SortDesc()
            Case "Rev"
                Me.SortRev()
            Case "Select All"
                Me.SelectAll(True)
            Case "Invert"
                Me.InvertSelection()
        End Select
        ' Runs after every click, including clicks that match no case.
        Me.RefreshScreen()
    End Sub
    ''' <summary>
    ''' Handles if Indavidul Context Menu Items Shold be shown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu.Opening
        ' Every item starts disabled and is re-enabled from the current list state each time the
        ' menu opens. Remove exists only when adding is allowed and Copy only when CanCopy is
        ' true, hence the guards.
        If Me.ContextMenu.Items.ContainsKey("Remove") = True Then Me.ContextMenu.Items.Item("Remove").Enabled = False
        If Me.CanCopy = True Then Me.ContextMenu.Items.Item("Copy").Enabled = False
        Me.ContextMenu.Items.Item("Top").Enabled = False
        Me.ContextMenu.Items.Item("Up").Enabled = False
        Me.ContextMenu.Items.Item("Down").Enabled = False
        Me.ContextMenu.Items.Item("Bottom").Enabled = False
        Me.ContextMenu.Items.Item("Rev").Enabled = False
        Me.ContextMenu.Items.Item("Asc").Enabled = False
        Me.ContextMenu.Items.Item("Desc").Enabled = False
        Me.ContextMenu.Items.Item("Select All").Enabled = False
        Me.ContextMenu.Items.Item("Invert").Enabled = False
        If Me.HasItems = True Then
            ' Reverse and both sorts need at least two entries to have any effect.
            Me.ContextMenu.Items.Item("Rev").Enabled = Me.ListBox.Items.Count > 1
            Me.ContextMenu.Items.Item("Asc").Enabled = Me.ListBox.Items.Count > 1
            Me.ContextMenu.Items.Item("Desc").Enabled = Me.ListBox.Items.Count > 1
            Me.ContextMenu.Items.Item("Select All").Enabled = True
            If Me.ListBox.SelectedItems IsNot Nothing Then
                If Me.CanCopy = True AndAlso Me.ListBox.SelectedItems.Count = 1 Then Me.ContextMenu.Items.Item("Copy").Enabled = True
                If Me.ListBox.SelectedItems.Count > 0 Then
                    If Me.ContextMenu.Items.ContainsKey("Remove") = True Then Me.ContextMenu.Items.Item("Remove").Enabled = True
                    ' Top and Bottom follow the base form's up and down buttons, whose enabled
                    ' state the base form sets from the selection.
                    Me.ContextMenu.Items.Item("Top").Enabled = Me.UpButton.Enabled
                    Me.ContextMenu.Items.Item("Up").Enabled = Me.UpButton.Enabled
                    Me.ContextMenu.Items.Item("Down").Enabled = Me.DownButton.Enabled
                    Me.ContextMenu.Items.Item("Bottom").Enabled = Me.DownButton.Enabled
                    Me.ContextMenu.Items.Item("Invert").Enabled = True
                End If
            End If
        End If
    End Sub

    '   ======================================================
    '   METHOD: MoveTop
    '
    '   PURPOSE: Moves All Selected Items of listbox to the Top
    '   ======================================================
    Public Sub MoveTop()
        ' The selection is copied to an array first because removing entries changes
        ' SelectedItems. Inserting the saved entries at index 0, from last to first, keeps their
        ' relative order. Example: A B C D with B and D selected becomes B D A C.
        If Me.HasItems = True AndAlso Me.ListBox.SelectedItems IsNot Nothing AndAlso Me.ListBox.SelectedItems.Count > 0 Then
            Dim mSelected(Me.ListBox.SelectedItems.Count - 1) As Object
            Me.ListBox.SelectedItems.CopyTo(mSelected, 0)
            For Each mItem As Object In mSelected
                Me.ListBox.Items.Remove(mItem)
            Next
            For mCount As Integer = mSelected.Count - 1 To 0 Step -1
                Me.ListBox.Items.Insert(0, mSelected(mCount))
                Me.ListBox.SetSelected(0, True)
            Next
            Me.ListBox.Refresh()
            Me.m_IsOrdered = True
            ' The new order is written to the property right away, and m_IsOrdered makes EditValue
            ' return the collection in this order too.
            Me.SaveList()
            Me.SetIsDirty()
            Me.RefreshScreen()
        End If
    End Sub
    '   ======================================================
    '   METHOD: MoveBottom
    '
    '   PURPOSE: Moves All Selected Items of listbox to the Bottom
    '   ======================================================
    Public Sub MoveBottom()
        ' Appends the selected entries in their original order, then selects the last n positions,
        ' where n is the number selected. Example: A B C D with A and C selected becomes B D A C,
        ' with indices 2 and 3 selected.
        If Me.HasItems = True AndAlso Me.ListBox.SelectedItems IsNot Nothing AndAlso Me.ListBox.SelectedItems.Count > 0 Then
            Dim mSelected(Me.ListBox.SelectedItems.Count - 1) As Object
            Me.ListBox.SelectedItems.CopyTo(mSelected, 0)
            For Each mItem As Object In mSelected
                Me.ListBox.Items.Remove(mItem)
            Next
            Me.ListBox.Items.AddRange(mSelected)
            Me.ListBox.Refresh()
            For mCount As Integer = mSelected.Count - 1 To 0 Step -1
                Me.ListBox.SetSelected(Me.ListBox.Items.Count - mCount - 1, True)
            Next
            Me.m_IsOrdered = True
            Me.SaveList()
            Me.SetIsDirty()
            Me.RefreshScreen()
        End If
    End Sub
    '   ======================================================
    '   METHOD: SortAsc
    '
    '   PURPOSE: Sorts the Item's in the ListBox in Acending Order
    '   ======================================================
    Public Sub SortAsc()
        ' While Sorted is on, the ListBox orders entries by their text as they are added back; it
        ' is turned off afterwards so later moves are not re-sorted. The first entry is then
        ' selected.
        If Me.HasItems = True Then
            Dim mTempArray(Me.ListBox.Items.Count - 1) As Object
            Me.ListBox.Sorted = True
            Me.ListBox.Items.CopyTo(mTempArray, 0)
            For Each mItem As Object In mTempArray
                Me.ListBox.Items.Remove(mItem)
            Next
            Me.ListBox.Items.AddRange(mTempArray)
            Me.ListBox.Sorted = False
            Me.ListBox.Refresh()
            Me.ListBox.SetSelected(0, True)
            Me.m_IsOrdered = True
            Me.SaveList()
            Me.SetIsDirty()
            Me.RefreshScreen()
        End If
    End Sub
    '   ======================================================
    '   METHOD: SortDesc
    '
    '   PURPOSE: Sorts the Item's in the ListBox in Decending Order
    '   ======================================================
    Public Sub SortDesc()
        ' Descending order is ascending followed by a reversal. Each step saves and marks dirty,
        ' so the collection is written twice.
        Me.SortAsc()
        Me.SortRev()
    End Sub
    '   ======================================================
    '   METHOD: SortRev
    '
    '   PURPOSE: Sorts the Item's in the ListBox in Reverse Order
    '   ======================================================
    Public Sub SortRev()
        ' Reverses the current order without sorting. Example: C A B becomes B A C.
        If Me.HasItems = True Then
            Dim mTempArray(Me.ListBox.Items.Count - 1) As Object
            Me.ListBox.Items.CopyTo(mTempArray, 0)
            Array.Reverse(mTempArray)
            For Each mItem As Object In mTempArray
                Me.ListBox.Items.Remove(mItem)
            Next
            Me.ListBox.Items.AddRange(mTempArray)
            Me.ListBox.Refresh()
            Me.ListBox.SetSelected(0, True)
            Me.m_IsOrdered = True
            Me.SaveList()
            Me.SetIsDirty()
            Me.RefreshScreen()
        End If
    End Sub
    '   ======================================================
    '   METHOD: SaveList
    '
    '   PURPOSE: Save the Collection
    '   ======================================================
    Public Sub SaveList()
        'Latebinding is used to reorder items on Collection (Control) to the Instance (Panel) value
        If Me.Properties IsNot Nothing AndAlso Me.Properties.IsReadOnly = False AndAlso Me.HasItems = True Then
            ' Builds a new collection of the editor's collection type and adds each entry's Value,
            ' the item that entry holds, in list order. The result replaces the property value on
            ' Context.Instance at once. Nothing is written for a read-only property or an empty
            ' list.
            Dim mCollection As Object = MyBase.CreateInstance(Me.CollectionType)
            For count As Integer = 0 To Me.ListBox.Items.Count - 1
                mCollection.Add(Me.ListBox.Items(count).Value)
            Next
            Me.Properties.SetValue(Me.Context.Instance, mCollection)
        End If

    End Sub
    '   ======================================================
    '   METHOD: SaveList
    '
    '   PURPOSE: Save the Collection
    '   ======================================================
    Public Function SaveList(ByVal Value As Object) As Object
        'Latebinding is used to reorder items on Collection (Control) to the Instance (Panel) value
        If Value IsNot Nothing AndAlso Me.HasItems = True Then
            ' Same rebuild, but returned instead of written, so EditValue can hand the ordered
            ' collection to its caller. When Value is Nothing or the list is empty, Value is
            ' returned unchanged.
            Dim mCollection As Object = MyBase.CreateInstance(Me.CollectionType)
            For count As Integer = 0 To Me.ListBox.Items.Count - 1
                mCollection.Add(Me.ListBox.Items(count).Value)
            Next
            Value = mCollection
        End If
        Return Value
    End Function
    '   ======================================================
    '   METHOD: SelectAll
    '
    '   PURPOSE: Select All
    '   ======================================================
    Public Sub SelectAll(Optional ByVal Selected As Boolean = True)
        ' Passing False clears every selection instead of setting it.
        If Me.HasItems = True Then
            For i As Integer = 0 To Me.ListBox.Items.Count - 1
                Me.ListBox.SetSelected(i, Selected)
            Next i
        End If
    End Sub
    '   ======================================================
    '   METHOD: InvertSelection
    '
    '   PURPOSE: Invert the current Selected Items
    '   ======================================================
    Public Sub InvertSelection()
        ' Flips each entry's selection state independently, so selected entries become unselected
        ' and the rest become selected.
        If Me.HasItems = True Then
            For i As Integer = 0 To Me.ListBox.Items.Count - 1
                Me.ListBox.SetSelected(i, Not Me.ListBox.GetSelected(i))
            Next i
        End If
    End Sub

End Class
