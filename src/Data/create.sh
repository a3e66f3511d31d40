#!/bin/sh
# Creates the databases the program opens, from the SQL text beside this script, where they are
# absent (an existing file is left as it is):
#   <program folder>/Temp.mdb                from Temp.sql     (company list, report work table)
#   <program folder>/Data/DemoCompany.mdb    from Company.sql  (the demo company's data)
# The program folder is the one the program takes as its SoftwarePath (the text before "bin" in
# the path of the exe); by default it is the folder above this script's folder.
# Temp.mdb's MyCompany row is given the absolute path of DemoCompany.mdb, which is where the
# program looks for the company's data.
# Usage: sh create.sh [program folder]
# Needs the sqlite3 command-line program (Debian: apt-get install sqlite3).
set -e

here=$(cd "$(dirname "$0")" && pwd)
prog=$(cd "${1:-$here/..}" && pwd)

if ! command -v sqlite3 >/dev/null 2>&1; then
    echo "create.sh: the sqlite3 program is needed (apt-get install sqlite3)" >&2
    exit 1
fi

mkdir -p "$prog/Data"
company="$prog/Data/DemoCompany.mdb"
temp="$prog/Temp.mdb"

# Each file is built under a temporary name and renamed when complete, so a failed run leaves
# nothing half made.
if [ ! -e "$company" ]; then
    rm -f "$company.new"
    sqlite3 -bail "$company.new" < "$here/Company.sql"
    mv "$company.new" "$company"
    echo "created $company"
fi

if [ ! -e "$temp" ]; then
    rm -f "$temp.new"
    quoted=$(printf '%s' "$company" | sed "s/'/''/g")
    {
        cat "$here/Temp.sql"
        printf "UPDATE MyCompany SET DatabaseName = '%s' WHERE Company_Code = '001' AND ShortYear = '2627';\n" "$quoted"
    } | sqlite3 -bail "$temp.new"
    mv "$temp.new" "$temp"
    echo "created $temp"
fi
